' Builds a one-month paysheet for one department in a FarPoint spread grid, which can then be
' printed or exported. Choosing a month or a department runs LoadStructure and then
' LoadPaysheetDetails, in that order. The first reads the salary structure, paid leaves, pay
' scales and the month's attendance and salary rows into form-level datasets, and lays out the
' header columns. The second walks the distinct employees and fills five grid rows for each, then
' adds a totals row and a signature row. The column counters and intTotalCount that LoadStructure
' leaves behind decide where LoadPaysheetDetails writes, so both routines rely on one shared
' column layout.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
''' <summary>
''' The column header uses rows 0 to 4. Row 0 holds paid-leave and day-count headings from column 7.
''' Row 1 holds pay-scale names with " A" appended, row 2 allowance names, row 3 deduction names,
''' and row 4 "Total Pay". Rows 1 to 3 share the columns from 4 onward, so the allowance and
''' deduction of one structure row sit in the same column.
''' </summary>
Public Class frmEmpPaysheet
    ''' <summary>
    ''' These four values are set by LoadMonthCombo from the deductor's range row. Their defaults
    ''' are kept when no row exists or a column is null.
    ''' </summary>
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strWeekStartFrom As String
    Dim MonthStartStatuas As Integer
    Dim intNoOfWeeks As Integer
    ''' <summary>
    ''' The paid-leave list is read only once per form instance. LoadStructure skips the query
    ''' whenever this dataset already holds a table, so later month or department changes reuse the
    ''' first list.
    ''' </summary>
    Dim dsLeaves As New DataSet
    Dim adLeaves As New SqlDataAdapter
    '---------------------------------------
    Dim intSalaryCount As Integer = 0 '--to keep information the salary structure column index
    Dim intDeductionCount As Integer = 0 '--to keep information the deduction structure column index
    Dim intLeavecount As Integer = 0 '--to keep information the leave column index
    Dim intTotalCount As Integer = 0  'the higher value amongtt intsalarycount and	intdeductioncount
    Dim strFY As String = "-1"
    Dim strTempLeave As String
    Dim strPaidLeaves As String
    Dim strPayScale As String
    Dim strFilter As String
    Dim strSortingOrder As String
    Dim strPayFilter As String
    Dim Leave As New ArrayList
    ''' <summary>
    ''' LoadStructure rebuilds these as comma-separated, bracket-quoted column names and splices
    ''' them into the select list of the monthly salary query. An empty string means no such
    ''' component was found.
    ''' </summary>
    Dim StrAllowance As String = Nothing 'To store all salary components
    Dim StrDeduction As String = Nothing 'To store all Deduction components
    Dim daLoadDetails As New SqlDataAdapter
    ''' <summary>
    ''' Holds the joined attendance, salary, PF, ESIC and pay-scale rows for the chosen month.
    ''' LoadStructure clears and refills it; LoadPaysheetDetails only reads it, so it must run
    ''' afterwards.
    ''' </summary>
    Dim dsLoadDetails As New DataSet
    ''' <summary>
    ''' Rebuilt by LoadPaysheetDetails as the distinct EmployeeID values of dsLoadDetails; each
    ''' value gets one five-row block in the grid.
    ''' </summary>
    Dim dtLoadDetails As New DataTable
    Dim rLoadDetails As DataRow
    Dim adPayScale As New SqlDataAdapter
    ''' <summary>
    ''' Holds pay-scale rows from [Deductor Salray Detail]. The row-1 header names, with their
    ''' two-character " A" suffix removed, are used as its column names.
    ''' </summary>
    Dim dsPayScale As New DataSet
    ''' <summary>
    ''' Set when a month is chosen and shown in the print heading. It stays Nothing until a month
    ''' has been selected.
    ''' </summary>
    Dim strFinYear As String = Nothing

    '---------------------------------------

    Public Sub New()
        InitializeComponent()
        ' Makes this form an MDI child of the main form's default instance as soon as it is
        ' constructed.
        Me.MdiParent = frmTaxProMainForm
    End Sub
    Private Sub frmEmpPaysheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' LoadMonthCombo runs before the department list is bound, so the month list and
        ' intMonthRange exist before any selection event can reach the loaders.
        LoadMonthCombo()
        '---------------
        Me.cboDepartment.ForeColor = Color.BlueViolet
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        Dim adLoadDepartment As New SqlDataAdapter
        Dim dtLoadDepartment As New DataTable
        StrSql = "Select Distinct Department from [EmployeeInfo]" & _
                    " where DeductorId = '" & intDeductorId.ToString & "' And Department is not null And Department <> ''"
        ' Lists the deductor's distinct non-empty departments. The table's single column becomes
        ' the combo's display member.
        adLoadDepartment = New SqlDataAdapter(StrSql, cnTpForms)

        dtLoadDepartment.Clear()
        adLoadDepartment.Fill(dtLoadDepartment)
        Dim r As DataRow

        ' "ALL" is inserted at index 0 so that SelectedIndex 0 picks it. LoadStructure treats this
        ' exact text as "no department filter".
        r = dtLoadDepartment.NewRow
        r.Item(0) = "ALL"
        dtLoadDepartment.Rows.InsertAt(r, 0)
        ' Binding and selecting here can raise the department SelectedIndexChanged event. No month
        ' is selected yet, so both loaders return at their guards, and the first real load comes
        ' from the month selection below.
        cboDepartment.DataSource = dtLoadDepartment
        cboDepartment.DisplayMember = dtLoadDepartment.Columns(0).ColumnName
        cboDepartment.SelectedIndex = 0


        ' This needs LoadMonthCombo to have filled the list, which happens only when a range row
        ' exists with StartingYear MAR or APR. An empty list is left without a selection.
        If cboMonth.Items.Count > 0 Then
            cboMonth.SelectedIndex = 0
        End If

        ' The grid is sized once, from the form's size at load: 10 pixels narrower than the form,
        ' and shorter by the panel height plus 50.
        sprPaysheet.Width = Me.Width - 10
        sprPaysheet.Height = Me.Height - Panel1.Height - 50

    End Sub
#Region " USER DEFINED FUNCTIONS"
    '--------------------------------------------------------------
    'Date            :   08 Nov, 2006
    'Procedure Name  :   LoadMonthCombo
    'Purpose         :   To load Months combo as per selection
    '--------------------------------------------------------------
    Private Sub LoadMonthCombo()
        ' The two arrays differ only in where the year starts: MonthNames1 runs APR to MAR and
        ' MonthNames2 runs MAR to FEB. The StartingYear column of the deductor's range row picks
        ' which one fills the list, and also sets intMonthRange.
        Dim MonthNames1, MonthNames2 As String()

        Try

            MonthNames1 = New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
            MonthNames2 = New String() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

            Me.cboMonth.ForeColor = Color.BlueViolet
            Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Defaults are assigned before the query so they stay in force when no range row
            ' exists.
            strMonthStart = "01"
            strMonthEnd = "Month End"

            MonthStartStatuas = 1
            strWeekStartFrom = "MON"

            ' Picks the range row for the latest FinancialYear at or before the first four
            ' characters of the organisation form's year text. Only the first row read is used.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And   FinancialYear<=@FY )"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                If sqlReaderTPForms.Read Then
                    strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")) = True, "01", sqlReaderTPForms("MonthStartFrom"))

                    strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")) = True, "Month End", sqlReaderTPForms("MonthEndAT"))

                    ' A null MonthOF falls back to MonthStart.From_Cureent_Month; otherwise the
                    ' stored value is converted to Integer on assignment.
                    MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")) = True, MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                    strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms("WeekStartFrom")) = True, "MON", sqlReaderTPForms("WeekStartFrom"))

                    ' MAR gives intMonthRange 1 and the MAR-first list; APR gives 2 and the
                    ' APR-first list. Any other value sets 1 but leaves the list unfilled. A null
                    ' StartingYear changes neither the list nor intMonthRange.
                    If IsDBNull(sqlReaderTPForms("StartingYear")) = False Then
                        Select Case sqlReaderTPForms("StartingYear")
                            Case "MAR"
                                intMonthRange = 1


                                Me.cboMonth.Items.Clear()
                                Me.cboMonth.Items.AddRange(MonthNames2)

                            Case "APR"
                                intMonthRange = 2


                                Me.cboMonth.Items.Clear()
                                Me.cboMonth.Items.AddRange(MonthNames1)


                            Case Else
                                intMonthRange = 1

                        End Select
                    End If

                    ' The reader is closed before the shared connection is used again. Without
                    ' multiple active result sets, the connection cannot run another command while
                    ' a reader is open on it.
                    sqlReaderTPForms.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so the form still opens with whatever the month
            ' list holds at that point.
            LogError(ex.Message, "LoadMonthCombo", True)
        Finally
            ' The shared statement and command are cleared, and the reader is closed again so that
            ' an exception after ExecuteReader does not leave it open.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket inside it, so a structure or
    ''' leave name can be used as a column name. For example, Basic]X becomes [Basic]]X].
    ''' </summary>
    Private Function QuoteIdentifier(ByVal strName As String) As String
        Return "[" & strName.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Rebuilds the grid's header columns for the chosen month and department. It also refills
    ''' dsPayScale and dsLoadDetails and sets intSalaryCount, intDeductionCount, intLeavecount and
    ''' intTotalCount, which LoadPaysheetDetails uses as column positions.
    ''' </summary>
    Private Sub LoadStructure()
        ' Both combos need a selection. During form load the department event arrives before a
        ' month is selected, and this guard makes that call do nothing.
        If cboMonth.SelectedIndex <> -1 AndAlso cboDepartment.SelectedIndex <> -1 Then
            Dim ds As New DataSet
            Dim dsArrears As New DataSet
            Dim da As New SqlDataAdapter
            Dim i As Integer
            Dim blnDF As Boolean = False
            Dim blnSP As Boolean = False
            Dim strPayScaleFY As String
            StrAllowance = ""
            StrDeduction = ""
            strPaidLeaves = ""

            ' The counters start from zero on every call because the loops below set them from row
            ' indexes rather than adding to earlier values.
            intSalaryCount = 0
            intDeductionCount = 0
            intLeavecount = 0

            ' Trims the grid back to its first seven columns so that headings from a previous
            ' month or department do not survive into this layout.
            If sprPaysheet_Sheet1.ColumnCount > 7 Then
                sprPaysheet_Sheet1.RemoveColumns(7, sprPaysheet_Sheet1.ColumnCount - 7)
            End If

            If dsLeaves.Tables.Count = 0 Then
                ' The employee-wise query binds the whole financial-year text, while the
                ' organisation query binds only its first four characters and takes the latest FY
                ' at or before it. Both put their rows into the "LeavesDetails" table.
                If blnUseEmployeeWiseLeaveStructure = True Then
                    StrSql = "Select Distinct B.PaidLeave From [EmployeeWiseLeaveStructure] A" & _
                                " Inner Join (Select PaidLeaveID As OrgLeaveID ,PaidLeave From OrgEmpleaveMaster" & _
                                " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )B " & _
                                " On A.PaidLeaveID=B.OrgLeaveID And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                " And A.StructureEffectiveFY<=@FY" & _
                                " Order By B.PaidLeave "
                    adLeaves = New SqlDataAdapter(StrSql, cnTpForms)
                    adLeaves.SelectCommand.Parameters.AddWithValue("@FY", frmOrganisationIndex.cboFinancialYear.Text)
                    adLeaves.Fill(dsLeaves, "LeavesDetails")
                Else
                    StrSql = "Select Distinct PaidLeave From [Organisation Leave Structure]" & _
                               " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                               " And FY=(Select Max(FY) From  [Organisation Leave Structure]" & _
                               " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                               " And  FY<=@FY )" & _
                               " And PaidLeave Is Not Null And PaidLeave <> ''" & _
                               " And FY Is Not Null And FY <> '' "
                    adLeaves = New SqlDataAdapter(StrSql, cnTpForms)
                    adLeaves.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    adLeaves.Fill(dsLeaves, "LeavesDetails")
                End If
            End If


            ' The query takes only the latest structure year at or before the selected one.
            ' Each row may carry an allowance name, a deduction name, or both.
            StrSql = "select * from [Deductor Salary Structure] where AssesseeNo = '" & intDeductorAssesseeNo.ToString & "' and FinancialYear = (select Max(FinancialYear) from [Deductor Salary Structure] where FinancialYear <= @FY And AssesseeNo = '" & intDeductorAssesseeNo.ToString & "')"


            ' Binds the year as the first four characters of the organisation form's year text.
            ' The query keeps only rows of the latest structure year at or before it, into the
            ' single "Allowances" table read by the column loop below.
            da = New SqlDataAdapter(StrSql, cnTpForms)
            da.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))

            ds.Clear()
            da.Fill(ds, "Allowances")

            ' Reads arrears paid in the selected month and year, matching the month by its
            ' upper-cased text.
            StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(ArrearPaidMonth)=@Month And ArrearPaidFY=@FY"
            da = New SqlDataAdapter(StrSql, cnTpForms)
            da.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
            da.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            dsArrears.Clear()
            da.Fill(dsArrears, "Arrears")

            '------------------------------------------
            If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then

                ' When the option is on and the first month in the list is selected, pay scales
                ' come from the year before the selected one; otherwise they come from the
                ' selected year. The two statements are identical apart from that parameter. For
                ' each employee they keep every row of that employee's latest AY at or before the
                ' bound year, ordered with the newest AY and MonthNo first.
                StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A " & _
                            "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select " & _
                            "MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@PayScaleFY" & _
                            " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                ' The first four characters are read as an integer and reduced by one. Text whose
                ' first four characters are not a number makes CInt throw before the inner Try
                ' begins.
                strPayScaleFY = (CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString


            Else
                StrSql = "Select A.* From " & _
                                            "[Deductor Salray Detail] A " & _
                                            "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select " & _
                                            "Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@PayScaleFY" & _
                                " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                strPayScaleFY = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)

            End If
            adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
            adPayScale.SelectCommand.Parameters.AddWithValue("@PayScaleFY", strPayScaleFY)

            dsPayScale.Clear()
            ' dsPayScale is a form field, so it is cleared before the fill; otherwise rows from
            ' the previous month would be appended to the new ones.
            adPayScale.Fill(dsPayScale, "PayScale")


            Try

                ' Structure row i always maps to grid column i + 4. A row that gets no heading
                ' still uses up its position, so the columns do not close up around it.
                For i = 0 To ds.Tables(0).Rows.Count - 1

                    ' A row is used only when SalaryDetails has text after trimming and
                    ' CTCApplicable is false or null. A row that carries only a deduction name is
                    ' therefore skipped entirely.
                    If (Trim(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("SalaryDetails")) = True, "", ds.Tables(0).Rows(i).Item("SalaryDetails"))) <> "" And IIf(IsDBNull(ds.Tables(0).Rows(i).Item("CTCApplicable")) = True, False, ds.Tables(0).Rows(i).Item("CTCApplicable")) = False) Then

                        ' With the single-column option on, a row whose allowance or deduction
                        ' name IsOtherSpecifiedItems accepts gets no column of its own. The
                        ' allowance side sets blnSP, which later allows a GrossSalary column;
                        ' failing that, the deduction side sets blnDF, which later adds a second
                        ' PF column.
                        If (blnUseSingleColumnForOtherSpecifiedItems = True And IsOtherSpecifiedItems(ds.Tables(0).Rows(i).Item("SalaryDetails"))) Or (blnUseSingleColumnForOtherSpecifiedItems = True And IsOtherSpecifiedItems(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")), "", ds.Tables(0).Rows(i).Item("DeductionDetails")))) Then
                            If IsOtherSpecifiedItems(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("SalaryDetails")), "", ds.Tables(0).Rows(i).Item("SalaryDetails"))) Then
                                blnSP = True
                            ElseIf IsOtherSpecifiedItems(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")), "", ds.Tables(0).Rows(i).Item("DeductionDetails"))) Then
                                blnDF = True
                            End If
                        Else
                            ' Plain rows add their quoted names to StrAllowance and StrDeduction.
                            ' These lists are exactly the salary columns the monthly query will
                            ' return, so each heading text must match a column in [Monthly Salary
                            ' Details].
                            If ds.Tables(0).Rows(i).Item("SalaryDetails") <> "" Then
                                If StrAllowance = "" Then
                                    StrAllowance = QuoteIdentifier(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("SalaryDetails")) = True, "", ds.Tables(0).Rows(i).Item("SalaryDetails")))
                                Else
                                    StrAllowance = StrAllowance & "," & QuoteIdentifier(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("SalaryDetails")) = True, "", ds.Tables(0).Rows(i).Item("SalaryDetails")))
                                End If
                            End If
                            If IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")) = True, "", ds.Tables(0).Rows(i).Item("DeductionDetails")) <> "" Then
                                If StrDeduction = "" Then
                                    StrDeduction = QuoteIdentifier(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")) = True, "", ds.Tables(0).Rows(i).Item("DeductionDetails")))
                                Else
                                    StrDeduction = StrDeduction & "," & QuoteIdentifier(IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")) = True, "", ds.Tables(0).Rows(i).Item("DeductionDetails")))
                                End If
                            End If
                            If ds.Tables(0).Rows(i).Item("SalaryDetails") <> "" Then

                                ' The grid grows one column at a time, whenever the target index
                                ' reaches the current last column.
                                If i + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                                End If
                                sprPaysheet_Sheet1.ColumnHeader.Cells(2, i + 4).Text = IIf(IsDBNull(ds.Tables(0).Rows(i).Item("SalaryDetails")) = True, "", ds.Tables(0).Rows(i).Item("SalaryDetails"))
                                sprPaysheet_Sheet1.ColumnHeader.Cells(2, i + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                                sprPaysheet_Sheet1.ColumnHeader.Cells(2, i + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                                sprPaysheet_Sheet1.Columns(i + 4).Width = sprPaysheet_Sheet1.Columns(i + 4).GetPreferredWidth
                                sprPaysheet_Sheet1.Columns(i + 4).Label = " "
                                ' intSalaryCount ends as the index of the last structure row with
                                ' an allowance plus one. Salary columns therefore run from 4 to
                                ' intSalaryCount + 3.
                                intSalaryCount = i + 1
                                ' The pay-scale heading is the allowance name plus " A".
                                ' LoadPaysheetDetails removes the last two characters to get back
                                ' the dsPayScale column name; for example, "Basic A" becomes
                                ' "Basic".
                                sprPaysheet_Sheet1.ColumnHeader.Cells(1, i + 4).Text = IIf(IsDBNull(ds.Tables(0).Rows(i).Item("SalaryDetails")) = True, "", ds.Tables(0).Rows(i).Item("SalaryDetails")) & " A"
                                sprPaysheet_Sheet1.ColumnHeader.Cells(1, i + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                                sprPaysheet_Sheet1.ColumnHeader.Cells(1, i + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            End If
                            If IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")) = True, "", ds.Tables(0).Rows(i).Item("DeductionDetails")) <> "" Then
                                If i + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                                End If
                                sprPaysheet_Sheet1.ColumnHeader.Cells(3, i + 4).Text = IIf(IsDBNull(ds.Tables(0).Rows(i).Item("DeductionDetails")) = True, "", ds.Tables(0).Rows(i).Item("DeductionDetails"))
                                ' The row's AllowanceVariable is kept on the deduction heading's
                                ' Tag.
                                sprPaysheet_Sheet1.ColumnHeader.Cells(3, i + 4).Tag = IIf(IsDBNull(ds.Tables(0).Rows(i).Item("AllowanceVariable")) = True, "", ds.Tables(0).Rows(i).Item("AllowanceVariable"))
                                sprPaysheet_Sheet1.ColumnHeader.Cells(3, i + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                                sprPaysheet_Sheet1.ColumnHeader.Cells(3, i + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                                sprPaysheet_Sheet1.Columns(i + 4).Width = sprPaysheet_Sheet1.Columns(i + 4).GetPreferredWidth
                                sprPaysheet_Sheet1.Columns(i + 4).Label = " "
                                ' As with allowances, intDeductionCount ends as the last deduction
                                ' row's index plus one, so it can be smaller or larger than
                                ' intSalaryCount.
                                intDeductionCount = i + 1
                            End If
                        End If
                    End If

                Next

                ' The paid-leave names become both a select-list fragment for the attendance
                ' register and the row-0 headings from column 7 onward. intLeavecount counts them.
                strPaidLeaves = ""

                If dsLeaves.Tables(0).Rows.Count > 0 Then
                    For i = 0 To dsLeaves.Tables(0).Rows.Count - 1

                        If strPaidLeaves = "" Then
                            strPaidLeaves = QuoteIdentifier(IIf(IsDBNull(dsLeaves.Tables(0).Rows(i).Item("PaidLeave")) = True, "", dsLeaves.Tables(0).Rows(i).Item("PaidLeave")))
                        Else
                            strPaidLeaves = strPaidLeaves & "," & QuoteIdentifier(IIf(IsDBNull(dsLeaves.Tables(0).Rows(i).Item("PaidLeave")) = True, "", dsLeaves.Tables(0).Rows(i).Item("PaidLeave")))
                        End If


                        If i + 7 > sprPaysheet_Sheet1.ColumnCount - 1 Then
                            sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                        End If
                        ' The heading text must equal the leave column name in the attendance
                        ' register, because LoadPaysheetDetails reads each value back by that
                        ' heading.
                        sprPaysheet_Sheet1.ColumnHeader.Cells(0, i + 7).Text = dsLeaves.Tables(0).Rows(i).Item("PaidLeave")
                        sprPaysheet_Sheet1.ColumnHeader.Cells(0, i + 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        sprPaysheet_Sheet1.ColumnHeader.Cells(0, i + 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        sprPaysheet_Sheet1.Columns(i + 7).Width = sprPaysheet_Sheet1.Columns(intLeavecount + 4).GetPreferredWidth
                        intLeavecount = intLeavecount + 1
                    Next
                End If

                ' Innermost: the month's salary rows for the year are left-joined onto attendance
                ' rows for the same deductor, year and upper-cased month. This is inner-joined to
                ' employee details, right-joined to PF and then ESIC details, and finally
                ' right-joined to the pay-scale table V. When StrAllowance or StrDeduction is
                ' empty, "HRA as HRAA" or "PT as PTT" takes its place so the comma-joined select
                ' list stays well formed. An empty leave list likewise adds no trailing comma.
                StrSql = "Select V.AY,V.MonthName,V.MonthNo,V.EmployeeId As PayScaleID, X.* From" & _
                        " [Deductor Salray Detail] V" & _
                        " RIGHT JOIN (Select E.ESICID ,E.EmployeeID As ESICEmpID,T.* From [Employee ESIC Details] E" & _
                        " RIGHT JOIN (Select Distinct M.PFAccountNo ,M.EmployeeID As PFID,R.* From [Employee PFVPF Details] M" & _
                        " RIGHT JOIN(Select A.EmployeeID,A.FirstName,A.MiddleName,A.LastName,A.Designation,A.FatherName,A.SrNo,A.JoinDate,A.EmpID,A.Department,S.* From [EmployeeInfo] A" & _
                        " INNER JOIN (Select EmployeeId As AttenID,DeductorAssesseeNo As AttDeductorAssesseeNo,WorhinkDays,Unpaidleaves,TotalLeaves,PaidHolidays,LayOff,NoOfWeekDays,PresentDays," & _
                        IIf(strPaidLeaves = "", "", strPaidLeaves & ",") & "P.* From " & _
                        " [Employee Attaindence Register]" & _
                        " LEFT JOIN (Select EmployeeID As PayID,PF,NetSalary,ESIC,PT,TDS,SalaryPayable,Advance,LoanInstallment,ActualWorkingDays,LeaveEncashment,Overtime,SpecialCommission,GrossSalary,SalMonth,WorkingDays," & _
                         " " & IIf(StrAllowance = "", "HRA as HRAA", StrAllowance) & "," & IIf(StrDeduction = "", "PT as PTT", StrDeduction) & _
                         " From  [Monthly Salary Details]" & _
                         " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                         " And FY=@FY " & _
                         " And Upper(SalMonth)=@Month) P On EmployeeId=P.PayID" & _
                         " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " " & _
                         " And  AY=@FY" & _
                         " And Upper(MonthName)=@Month) S On EmployeeID=S.AttenID " & _
                         " Where DeductorId=" & intDeductorId.ToString & " "

                ' Closes the nested joins and keeps only rows for this deductor with AY at or
                ' before the selected year.
                StrSql = StrSql & ") R On R.EmployeeID=M.EmployeeID And M.DeductorAssesseeNo=R.AttDeductorAssesseeNo) T On E.EmployeeID=T.EmployeeID And E.DeductorAssesseeNo=T.AttDeductorAssesseeNo ) X On V.EmployeeId=X.EmployeeId Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY<=@FY "
                ' The department condition is added only for a real department. The parameter is
                ' bound in every case, but the statement uses it only when the condition is
                ' present.
                If cboDepartment.Text <> "ALL" Then
                    StrSql = StrSql & " And Department = @Department"
                End If
                ' Rows come back grouped by employee. LoadPaysheetDetails takes the first row
                ' Select returns for each employee.
                StrSql = StrSql & " Order By V.EmployeeId,V.AY DESC,V.MonthNo "

                daLoadDetails = New SqlDataAdapter(StrSql, cnTpForms)
                daLoadDetails.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
                daLoadDetails.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                daLoadDetails.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
                dsLoadDetails.Clear()
                daLoadDetails.Fill(dsLoadDetails, "LoadAllDetails")

                ' Each fixed column below appears only when its sum over rows of the selected
                ' SalMonth is above zero. Rows without a salary record have a null SalMonth and
                ' are left out of the sum, and a sum of nothing is null and counts as zero.
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(LeaveEncashment)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(LeaveEncashment)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then
                    If intSalaryCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    ' LeaveEncashment takes the slot just after the last structure allowance
                    ' without advancing intSalaryCount. Each later extra advances the count first,
                    ' so it lands one column further on, and the final increment after the leave
                    ' headings brings the count past the last extra placed.
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Text = "LeaveEncashment"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Width = sprPaysheet_Sheet1.Columns(intSalaryCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Label = ""

                End If
                ' Overtime advances the count before it is placed. For example, with
                ' intSalaryCount 3 and leave encashment present at column 7, Overtime goes to
                ' column 8.
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(Overtime)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(Overtime)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then
                    If intSalaryCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intSalaryCount = intSalaryCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Text = "Overtime"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Width = sprPaysheet_Sheet1.Columns(intSalaryCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Label = ""

                End If

                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(SpecialCommission)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(SpecialCommission)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then

                    If intSalaryCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intSalaryCount = intSalaryCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Text = "SpecialCommission"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Width = sprPaysheet_Sheet1.Columns(intSalaryCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Label = ""

                End If

                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(GrossSalary)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(GrossSalary)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then

                    If intSalaryCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    ' A GrossSalary column is added only when a single-column item was found on
                    ' the allowance side and the month's gross salary sum is above zero.
                    If blnSP = True Then
                        intSalaryCount = intSalaryCount + 1
                        sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).Text = "GrossSalary"
                        sprPaysheet_Sheet1.ColumnHeader.Cells(2, intSalaryCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Width = sprPaysheet_Sheet1.Columns(intSalaryCount + 4).GetPreferredWidth
                        sprPaysheet_Sheet1.Columns(intSalaryCount + 4).Label = ""
                    End If
                End If
                ' PF starts at the slot after the last structure deduction, again without
                ' advancing the count. When blnDF is set, a second column headed "PF" is added
                ' after it.
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(PF)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(PF)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then

                    If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "PF"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""

                    If blnDF = True Then
                        If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                            sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                        End If
                        intDeductionCount = intDeductionCount + 1
                        sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "PF"
                        sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                        sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""
                    End If

                End If
                ' ESIC, PT, Advance, LoanInstallment and TDS each advance intDeductionCount first
                ' and are added only when their month sum is above zero. Their position therefore
                ' depends on which earlier deduction columns were added.
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(ESIC)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(ESIC)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then

                    If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intDeductionCount = intDeductionCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "ESIC"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""
                End If
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(PT)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(PT)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then


                    If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intDeductionCount = intDeductionCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "PT"

                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""
                End If
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(Advance)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(Advance)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then


                    If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intDeductionCount = intDeductionCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "Advance"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""
                End If
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(LoanInstallment)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(LoanInstallment)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then


                    If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intDeductionCount = intDeductionCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "LoanInstallment"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""
                End If
                If IIf(IsDBNull(dsLoadDetails.Tables(0).Compute("Sum(TDS)", "SalMonth = '" & cboMonth.Text & "'")) = True, 0, dsLoadDetails.Tables(0).Compute("Sum(TDS)", "SalMonth = '" & cboMonth.Text & "'")) > 0 Then


                    If intDeductionCount + 4 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                        sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                    End If
                    intDeductionCount = intDeductionCount + 1
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Text = "TDS"
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.ColumnHeader.Cells(3, intDeductionCount + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Width = sprPaysheet_Sheet1.Columns(intDeductionCount + 4).GetPreferredWidth
                    sprPaysheet_Sheet1.Columns(intDeductionCount + 4).Label = ""
                End If


                ' Four fixed headings follow the paid leaves in row 0. With two paid leaves at
                ' columns 7 and 8, PAYDAYS goes to 9, L.W.P. to 10, E.S.I.C. to 11 and Absent to
                ' 12, and intLeavecount becomes 5 after the last increment below.
                If intLeavecount + 7 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Text = "PAYDAYS"
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Width = sprPaysheet_Sheet1.Columns(intLeavecount + 4).GetPreferredWidth
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Label = ""


                intLeavecount = intLeavecount + 1
                If intLeavecount + 7 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Text = "L.W.P."
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Width = sprPaysheet_Sheet1.Columns(intLeavecount + 4).GetPreferredWidth
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Label = ""

                intLeavecount = intLeavecount + 1
                If intLeavecount + 7 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Text = "E.S.I.C."
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Width = sprPaysheet_Sheet1.Columns(intLeavecount + 4).GetPreferredWidth
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Label = ""

                intLeavecount = intLeavecount + 1
                If intLeavecount + 7 >= sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Text = "Absent"
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(0, intLeavecount + 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Width = sprPaysheet_Sheet1.Columns(intLeavecount + 4).GetPreferredWidth
                sprPaysheet_Sheet1.Columns(intLeavecount + 7).Label = ""

                ' Each counter is raised by one so that counter + 4, or counter + 7 for leaves,
                ' points one past its last used column. With intLeavecount at 6 for two leaves,
                ' leave-related columns end at 12 and the next free column is 13.
                intSalaryCount = intSalaryCount + 1
                intDeductionCount = intDeductionCount + 1
                intLeavecount = intLeavecount + 1


                ' When allowances reach further than deductions, the column just before the totals
                ' column is hidden if it lies past the leave area and has neither an allowance nor
                ' a deduction heading.
                If intSalaryCount > intDeductionCount Then
                    intTotalCount = intSalaryCount + 4
                    If intTotalCount > intLeavecount + 7 AndAlso sprPaysheet_Sheet1.ColumnHeader.Cells(2, intTotalCount - 1).Text = "" AndAlso sprPaysheet_Sheet1.ColumnHeader.Cells(3, intTotalCount - 1).Text = "" Then
                        sprPaysheet_Sheet1.Columns(intTotalCount - 1).Visible = False
                    End If
                Else
                    intTotalCount = intDeductionCount + 4

                End If
                ' The totals column is the largest of the three end positions. For example,
                ' intSalaryCount 6, intDeductionCount 5 and intLeavecount 7 give 10, 9 and 14, so
                ' intTotalCount is 14.
                If intLeavecount + 7 > intTotalCount Then
                    intTotalCount = intLeavecount + 7
                End If


                If intTotalCount > sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                ' The totals column carries three headings in one column: "Total Deductions" in
                ' row 3, "Total Allowances" in row 2 and "Total Pay" in row 4. These line up with
                ' the per-employee total rows written by LoadPaysheetDetails.
                sprPaysheet_Sheet1.ColumnHeader.Cells(3, intTotalCount).Text = "Total Deductions"
                sprPaysheet_Sheet1.ColumnHeader.Cells(3, intTotalCount).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(3, intTotalCount).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                sprPaysheet_Sheet1.Columns(intTotalCount).Width = sprPaysheet_Sheet1.Columns(0, 7).GetPreferredWidth
                sprPaysheet_Sheet1.Columns(intTotalCount).Label = ""

                If intTotalCount > sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                sprPaysheet_Sheet1.ColumnHeader.Cells(2, intTotalCount).Text = "Total Allowances"
                sprPaysheet_Sheet1.ColumnHeader.Cells(2, intTotalCount).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(2, intTotalCount).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                sprPaysheet_Sheet1.Columns(intTotalCount).Width = sprPaysheet_Sheet1.Columns(intSalaryCount + 4).GetPreferredWidth
                sprPaysheet_Sheet1.Columns(intTotalCount).Label = ""

                If intTotalCount > sprPaysheet_Sheet1.ColumnCount - 1 Then
                    sprPaysheet_Sheet1.ColumnCount = sprPaysheet_Sheet1.ColumnCount + 1
                End If
                sprPaysheet_Sheet1.ColumnHeader.Cells(4, intTotalCount).Text = "Total Pay"

                sprPaysheet_Sheet1.ColumnHeader.Cells(4, intTotalCount).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprPaysheet_Sheet1.ColumnHeader.Cells(4, intTotalCount).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                sprPaysheet_Sheet1.Columns(intTotalCount).Width = sprPaysheet_Sheet1.Columns(intSalaryCount + 4).GetPreferredWidth
                ' Header row 4 is merged from column 1 up to the column before the totals, leaving
                ' "Total Pay" alone at intTotalCount.
                sprPaysheet_Sheet1.ColumnHeader.Cells(4, 1).ColumnSpan = intTotalCount - 1

                ' Widths are recomputed from the final headings for every column from 4 up to the
                ' totals column.
                For k = 4 To intTotalCount
                    sprPaysheet_Sheet1.Columns(k).Width = sprPaysheet_Sheet1.Columns(k).GetPreferredWidth
                Next

            Catch ex As Exception
                ' Any failure in the layout, such as a missing leave table or a bad column, is
                ' shown with the full exception text and leaves the grid partly built.
                MsgBox("Please Check Salary Structure" & ex.ToString)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Fills the grid from the datasets that LoadStructure filled, using its counters as column
    ''' positions. Each employee takes five rows, followed by a totals row and, five rows further
    ''' on, a signature row. Nothing is drawn when the month has no rows.
    ''' </summary>
    Private Sub LoadPaysheetDetails()

        If cboDepartment.SelectedIndex <> -1 AndAlso cboMonth.SelectedIndex <> -1 Then
            '----------------------------------------------------------------
            '----------------- Loading PaySheet Details ---------------------
            '----------------------------------------------------------------
            Dim sum As Double = 0
            Dim sumu As Double = 0
            Dim sum1 As Double = 0
            Dim sumw As Double = 0
            Dim totalGrossEarning As Double = 0
            Dim totalDeduction As Double = 0
            Dim totalGrossTotal As Double = 0
            Dim j As Integer = 0
            Dim strColumnHead As String = Nothing
            Dim pf_per As Double = 0
            Dim esi_per As Double = 0

            ' All rows are removed and the range cleared before a fresh 150 rows are created; the
            ' row count then grows as employee blocks need more room.
            sprPaysheet_Sheet1.RemoveRows(0, sprPaysheet_Sheet1.RowCount)
            sprPaysheet_Sheet1.ClearRange(0, 0, sprPaysheet_Sheet1.RowCount, sprPaysheet_Sheet1.ColumnCount, True)
            sprPaysheet_Sheet1.RowCount = 150


            '-------------- Loading ESI Structure Global Table-----------------
            If frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'").Length > 0 Then


                ' Rates are read from the ESIC master row whose ESICState is null. The employer
                ' rate goes into pf_per and the employee rate into esi_per, and Val turns a null
                ' or non-numeric value into 0.
                Dim strRegDate As String = IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICRegDate")) = True, "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICRegDate"))
                pf_per = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployerContributionRate")) = True, "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployerContributionRate")))
                esi_per = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployeeContributionRate")) = True, "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployeeContributionRate")))

            End If


            ' A rate of zero, whether from the row or because no such row exists, is replaced by a
            ' fixed default.
            If pf_per = 0 Then
                pf_per = 4.75
            End If

            If esi_per = 0 Then
                esi_per = 1.75
            End If

            ' One entry per distinct EmployeeID. Each iteration draws one five-row block.
            dtLoadDetails = dsLoadDetails.Tables(0).DefaultView.ToTable(True, "EmployeeID")
            Try
                If dtLoadDetails.Rows.Count > 0 Then
                    Dim columnIndex As Integer = 0
                    Dim blnBuildPaySheet As Boolean = True
                    Dim strEmpFilter As String = String.Empty
                    For i = 0 To dtLoadDetails.Rows.Count - 1
                        blnBuildPaySheet = True
                        If j >= sprPaysheet_Sheet1.RowCount - 1 Then
                            sprPaysheet_Sheet1.RowCount = sprPaysheet_Sheet1.RowCount + 5
                        End If

                        ' columnIndex is the block's first row. The first row holds the serial
                        ' number, name, day counts and leaves; the next three hold EmpID,
                        ' designation, PF account and ESIC id alongside pay-scale, allowance and
                        ' deduction amounts; the fifth row is a merged, underlined separator.
                        columnIndex = j
                        ' Puts a line under the block's fifth row and merges that row from column
                        ' 1 across to just before the totals column.
                        sprPaysheet_Sheet1.Rows(columnIndex + 4).Border = New FarPoint.Win.LineBorder(Drawing.Color.Black, 1, False, False, False, True)
                        sprPaysheet_Sheet1.Cells(columnIndex + 4, 1).ColumnSpan = intTotalCount - 1
                        ' The employee's personal and attendance values all come from the first
                        ' joined row matching this EmployeeID; the filter puts the value in
                        ' without quotes.
                        strEmpFilter = "EmployeeID=" & dtLoadDetails.Rows(i).Item("EmployeeID").ToString & ""
                        sprPaysheet_Sheet1.Cells(j, 0).Text = dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("EmployeeID")
                        j = columnIndex
                        ' Column 1 holds the running serial number, starting at 1, and the EmpID
                        ' sits on the row below it.
                        sprPaysheet_Sheet1.Cells(j, 1).Value = i + 1
                        sprPaysheet_Sheet1.Cells(j, 1).HorizontalAlignment = CellHorizontalAlignment.Left

                        j = j + 1

                        sprPaysheet_Sheet1.Cells(j, 1).Value = dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("EmpID")

                        j = columnIndex
                        ' The name is built from first, middle and last names, with nulls treated
                        ' as empty. The text is trimmed between parts so that a missing middle
                        ' name leaves a single space; for example, "Ravi", null, "Rao" gives "Ravi
                        ' Rao".
                        sprPaysheet_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("FirstName")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("FirstName"))
                        sprPaysheet_Sheet1.Cells(j, 2).Text = sprPaysheet_Sheet1.Cells(j, 2).Text + Space(1) + IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("MiddleName")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("MiddleName"))
                        sprPaysheet_Sheet1.Cells(j, 2).Text = Trim(sprPaysheet_Sheet1.Cells(j, 2).Text) + Space(1) + IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("LastName")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("LastName"))
                        sprPaysheet_Sheet1.Cells(j, 2).Text = Trim(sprPaysheet_Sheet1.Cells(j, 2).Text)
                        sprPaysheet_Sheet1.Cells(j, 2).HorizontalAlignment = CellHorizontalAlignment.Left
                        sprPaysheet_Sheet1.Cells(j, 2).ColumnSpan = 2

                        j = j + 1
                        ' Designation, PF account number and ESIC id go on rows two to four of
                        ' column 2, and the join date on row three of column 3.
                        sprPaysheet_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("Designation")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("Designation"))
                        sprPaysheet_Sheet1.Cells(j, 2).HorizontalAlignment = CellHorizontalAlignment.Left
                        sprPaysheet_Sheet1.Cells(j, 2).ColumnSpan = 2
                        j = j + 1
                        sprPaysheet_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("PFAccountNo")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("PFAccountNo"))
                        sprPaysheet_Sheet1.Cells(j, 2).HorizontalAlignment = CellHorizontalAlignment.Left

                        j = j + 1
                        sprPaysheet_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("ESICID")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("ESICID"))
                        sprPaysheet_Sheet1.Cells(j, 2).HorizontalAlignment = CellHorizontalAlignment.Left
                        sprPaysheet_Sheet1.Cells(j, 2).ColumnSpan = 2
                        j = j + 1
                        j = columnIndex
                        j = j + 2
                        sprPaysheet_Sheet1.Cells(j, 3).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("JoinDate")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("JoinDate"))

                        j = columnIndex
                        ' Present days, week days and paid holidays fill columns 4 to 6 of the
                        ' block's first row.
                        sprPaysheet_Sheet1.Cells(j, 4).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("PresentDays")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("PresentDays"))
                        j = columnIndex
                        sprPaysheet_Sheet1.Cells(j, 5).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("NoOfWeekDays")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("NoOfWeekDays"))
                        j = columnIndex
                        sprPaysheet_Sheet1.Cells(j, 6).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("PaidHolidays")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("PaidHolidays"))
                        j = columnIndex

                        ' intLeavecount - 4 equals the number of paid leaves, so this lands under
                        ' PAYDAYS. With two leaves, the column is 7 + 6 - 4 = 9.
                        sprPaysheet_Sheet1.Cells(j, 7 + intLeavecount - 4).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("ActualWorkingDays")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("ActualWorkingDays"))

                        ' sumw totals pay-scale amounts, sum1 actual allowances, sumu deductions
                        ' and sum paid leaves. All four restart for each employee.
                        sum = 0
                        sumu = 0
                        sum1 = 0
                        sumw = 0

                        j = columnIndex
                        '------------------loop for salary structure
                        For s = 0 To intSalaryCount - 1
                            If sprPaysheet_Sheet1.ColumnHeader.Cells(1, s + 4).Text <> "" Then
                                If sprPaysheet_Sheet1.ColumnHeader.Cells(1, s + 4).Tag <> 1 Then
                                    strColumnHead = sprPaysheet_Sheet1.ColumnHeader.Cells(1, s + 4).Text
                                    sprPaysheet_Sheet1.Cells(j + 1, s + 4).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strEmpFilter)(0).Item(strColumnHead.Remove(strColumnHead.Length - 2, 2))) = True, "", dsPayScale.Tables(0).Select(strEmpFilter)(0).Item(strColumnHead.Remove(strColumnHead.Length - 2, 2)))

                                    sumw = sumw + Val(sprPaysheet_Sheet1.Cells(j + 1, s + 4).Text)
                                Else
                                    sprPaysheet_Sheet1.ColumnHeader.Cells(1, s + 4).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(strColumnHead.Remove(strColumnHead.Length - 2, 2))) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(strColumnHead.Remove(strColumnHead.Length - 2, 2)))
                                End If
                            End If
                        Next
                        j = columnIndex
                        '-----------------------loop for Help in allowances-----------------
                        For si = 0 To intSalaryCount - 1
                            If sprPaysheet_Sheet1.ColumnHeader.Cells(2, si + 4).Text <> "" Then
                                sprPaysheet_Sheet1.Cells(j + 2, si + 4).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(sprPaysheet_Sheet1.ColumnHeader.Cells(2, si + 4).Text)) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(sprPaysheet_Sheet1.ColumnHeader.Cells(2, si + 4).Text))
                                sum1 = sum1 + Val(sprPaysheet_Sheet1.Cells(j + 2, si + 4).Text)
                            End If
                        Next
                        j = columnIndex

                        '---------------------loop for deduction column-------------
                        For d = 0 To intDeductionCount - 1
                            If sprPaysheet_Sheet1.ColumnHeader.Cells(3, d + 4).Text <> "" Then
                                sprPaysheet_Sheet1.Cells(j + 3, d + 4).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(sprPaysheet_Sheet1.ColumnHeader.Cells(3, d + 4).Text)) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(sprPaysheet_Sheet1.ColumnHeader.Cells(3, d + 4).Text))
                                sumu = sumu + Val(sprPaysheet_Sheet1.Cells(j + 3, d + 4).Text)
                            End If
                            ' When the ESIC deduction cell reads exactly "0", the computed
                            ' E.S.I.C. figure for this employee is forced to 0. An empty cell from
                            ' a null value does not trigger this.
                            If sprPaysheet_Sheet1.ColumnHeader.Cells(3, d + 4).Text = "ESIC" Then
                                If sprPaysheet_Sheet1.Cells(j + 3, d + 4).Text = "0" Then
                                    blnBuildPaySheet = False
                                End If
                            End If

                        Next

                        j = columnIndex

                        ' The E.S.I.C. column gets the pay-scale total times esi_per percent,
                        ' rounded with Math.Round's default to-even rule. For example, 15000 at
                        ' 1.75 gives 262.5, which rounds to 262.
                        If blnBuildPaySheet = True Then
                            sprPaysheet_Sheet1.Cells(j, 9 + intLeavecount - 4).Text = Math.Round(sumw * (esi_per / 100))
                        Else
                            sprPaysheet_Sheet1.Cells(j, 9 + intLeavecount - 4).Text = 0
                        End If
                        ' Absent days are WorkingDays minus ActualWorkingDays, with Val turning
                        ' null into 0. For example, 26 and 24 give 2.
                        j = columnIndex
                        '------ for displaying absent days----------

                        sprPaysheet_Sheet1.Cells(j, 10 + intLeavecount - 4).Text = Val(IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("WorkingDays")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("WorkingDays"))) - Val(IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("ActualWorkingDays")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("ActualWorkingDays")))
                        j = columnIndex
                        ' The loop runs over the paid-leave columns only: intLeavecount - 5 is the
                        ' last leave offset. With two leaves it covers columns 7 and 8.
                        For l = 0 To intLeavecount - 5
                            If sprPaysheet_Sheet1.ColumnHeader.Cells(0, l + 7).Text <> "" Then
                                sprPaysheet_Sheet1.Cells(j, l + 7).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(sprPaysheet_Sheet1.ColumnHeader.Cells(0, l + 7).Text)) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item(sprPaysheet_Sheet1.ColumnHeader.Cells(0, l + 7).Text))
                                sum = sum + Val(sprPaysheet_Sheet1.Cells(j, l + 7).Text)

                            End If
                        Next
                        j = columnIndex

                        'L.W.P.
                        sprPaysheet_Sheet1.Cells(j, 8 + intLeavecount - 4).Text = IIf(IsDBNull(dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("Unpaidleaves")) = True, "", dsLoadDetails.Tables(0).Select(strEmpFilter)(0).Item("Unpaidleaves"))

                        ' intTotalCount
                        If intSalaryCount > intDeductionCount Then
                            ' The same formula as in LoadStructure with unchanged counters, so
                            ' this gives the same totals column for every employee.
                            intTotalCount = intSalaryCount + 4
                        Else
                            intTotalCount = intDeductionCount + 4
                        End If

                        If intLeavecount + 7 > intTotalCount Then
                            intTotalCount = intLeavecount + 7
                        End If

                        ' The totals column holds, on block rows two to five, the pay-scale total,
                        ' the allowance total, the deduction total and the net of allowances minus
                        ' deductions.
                        j = columnIndex + 1


                        If j > sprPaysheet_Sheet1.RowCount - 1 Then
                            sprPaysheet_Sheet1.RowCount = sprPaysheet_Sheet1.RowCount + 1
                        End If

                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Text = sumw
                        ' The pay-scale total is drawn in bold, with a line above and below it.
                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Border = New FarPoint.Win.LineBorder(Drawing.Color.Black, 1, False, True, False, True)
                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

                        j = j + 1

                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Text = sum1

                        totalGrossEarning = totalGrossEarning + sum1

                        j = j + 1

                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Text = sumu
                        totalDeduction = totalDeduction + sumu

                        j = j + 1

                        ' The net is allowances minus deductions; for example, 18000 - 2100 gives
                        ' 15900. It is added to the running grand total.
                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Text = sum1 - sumu

                        totalGrossTotal = totalGrossTotal + Val(sprPaysheet_Sheet1.Cells(j, intTotalCount).Text)


                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        sprPaysheet_Sheet1.Cells(j - 1, intTotalCount).Border = New FarPoint.Win.LineBorder(Drawing.Color.Black, 1, False, False, False, True)
                        ' The net is drawn in bold with a double line beneath, and the deduction
                        ' cell above it gets a single bottom line.
                        sprPaysheet_Sheet1.Cells(j, intTotalCount).Border = New FarPoint.Win.DoubleLineBorder(Drawing.Color.Black, False, False, False, True)
                        ' The next block starts five rows down, and after the last employee this
                        ' same value is the totals row.
                        j = columnIndex + 5
                    Next

                    'Totals
                    If j >= sprPaysheet_Sheet1.RowCount - 1 Then
                        ' The totals row follows the last block, and up to seven more rows are
                        ' added when it would fall near the end of the grid.
                        sprPaysheet_Sheet1.RowCount = sprPaysheet_Sheet1.RowCount + 7
                    End If

                    ' The label and value pairs each span two rows. Total gross earnings go in
                    ' columns 1 and 3, total deductions in columns 5 and 7, and the gross total in
                    ' the two columns before the totals column and in the totals column itself.
                    sprPaysheet_Sheet1.Cells(j, 1).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 1).Text = " Total Gross Earnings"
                    sprPaysheet_Sheet1.Cells(j, 1).ColumnSpan = 2
                    sprPaysheet_Sheet1.Cells(j, 1).RowSpan = 2
                    sprPaysheet_Sheet1.Cells(j, 1).VerticalAlignment = CellVerticalAlignment.Center


                    sprPaysheet_Sheet1.Cells(j, 3).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 3).Text = totalGrossEarning
                    sprPaysheet_Sheet1.Cells(j, 3).RowSpan = 2
                    sprPaysheet_Sheet1.Cells(j, 3).VerticalAlignment = CellVerticalAlignment.Center

                    sprPaysheet_Sheet1.Cells(j, 4).RowSpan = 2


                    sprPaysheet_Sheet1.Cells(j, 5).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 5).Text = " Total Gross Deduction"
                    sprPaysheet_Sheet1.Cells(j, 5).ColumnSpan = 2
                    sprPaysheet_Sheet1.Cells(j, 5).RowSpan = 2
                    sprPaysheet_Sheet1.Cells(j, 5).VerticalAlignment = CellVerticalAlignment.Center


                    sprPaysheet_Sheet1.Cells(j, 7).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 7).Text = totalDeduction
                    sprPaysheet_Sheet1.Cells(j, 7).RowSpan = 2
                    sprPaysheet_Sheet1.Cells(j, 7).VerticalAlignment = CellVerticalAlignment.Center

                    sprPaysheet_Sheet1.Cells(j, 8).RowSpan = 2


                    sprPaysheet_Sheet1.Cells(j, intTotalCount - 2).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, intTotalCount - 2).Text = "Gross Total"
                    sprPaysheet_Sheet1.Cells(j, intTotalCount - 2).ColumnSpan = 2
                    sprPaysheet_Sheet1.Cells(j, intTotalCount - 2).RowSpan = 2
                    sprPaysheet_Sheet1.Cells(j, intTotalCount - 2).VerticalAlignment = CellVerticalAlignment.Center

                    sprPaysheet_Sheet1.Cells(j, intTotalCount).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, intTotalCount).Text = totalGrossTotal
                    sprPaysheet_Sheet1.Cells(j, intTotalCount).RowSpan = 2
                    sprPaysheet_Sheet1.Cells(j, intTotalCount).VerticalAlignment = CellVerticalAlignment.Center

                    sprPaysheet_Sheet1.Rows(j).Border = New FarPoint.Win.LineBorder(Drawing.Color.Black, 1, False, False, False, True)


                    ' Merges the cells between the deduction total and the gross-total label, two
                    ' rows high and mostly in pairs, so that the totals row shows no stray grid
                    ' lines.
                    For k = 8 To intTotalCount - 3
                        sprPaysheet_Sheet1.Cells(j, k).RowSpan = 2
                        If intTotalCount - 4 >= k Then
                            sprPaysheet_Sheet1.Cells(j, k).ColumnSpan = 2
                        End If
                    Next

                    ' The signature labels sit five rows below the totals row, each spanning two
                    ' columns starting at columns 1, 3, 5, 7 and 9.
                    j = j + 5

                    sprPaysheet_Sheet1.Cells(j, 1).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 1).Text = "Prepared by"
                    sprPaysheet_Sheet1.Cells(j, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprPaysheet_Sheet1.Cells(j, 1).ColumnSpan = 2

                    sprPaysheet_Sheet1.Cells(j, 3).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 3).Text = "Generated by"
                    sprPaysheet_Sheet1.Cells(j, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprPaysheet_Sheet1.Cells(j, 3).ColumnSpan = 2

                    sprPaysheet_Sheet1.Cells(j, 5).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 5).Text = "Accounts"
                    sprPaysheet_Sheet1.Cells(j, 5).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprPaysheet_Sheet1.Cells(j, 5).ColumnSpan = 2

                    sprPaysheet_Sheet1.Cells(j, 7).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 7).Text = "ADMN. Manager"
                    sprPaysheet_Sheet1.Cells(j, 7).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprPaysheet_Sheet1.Cells(j, 7).ColumnSpan = 2

                    sprPaysheet_Sheet1.Cells(j, 9).Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    sprPaysheet_Sheet1.Cells(j, 9).Text = "C.E.(O)"
                    sprPaysheet_Sheet1.Cells(j, 9).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprPaysheet_Sheet1.Cells(j, 9).ColumnSpan = 2

                    ' White borders on the signature row and the three rows above it hide the grid
                    ' lines around the signature area.
                    sprPaysheet_Sheet1.Rows(j).Border = New FarPoint.Win.LineBorder(Drawing.Color.White)
                    sprPaysheet_Sheet1.Rows(j - 1).Border = New FarPoint.Win.LineBorder(Drawing.Color.White)
                    sprPaysheet_Sheet1.Rows(j - 2).Border = New FarPoint.Win.LineBorder(Drawing.Color.White)
                    sprPaysheet_Sheet1.Rows(j - 3).Border = New FarPoint.Win.LineBorder(Drawing.Color.White)

                End If
            Catch ex As Exception
                ' Any failure during the fill is reported with the full exception text, and the
                ' rows drawn so far are kept.
                MsgBox("Please Check the Salary Structure" & ex.ToString)

            End Try
        End If
    End Sub
#End Region
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works out the calendar year of the chosen month from the first four characters of the
    ''' organisation form's year text, then reloads the grid.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        If cboMonth.SelectedIndex <> -1 Then
            ' JAN and FEB always add one to the year. MAR stays in the base year when
            ' intMonthRange is 1 and adds one otherwise; for a base year N, MAR gives N under the
            ' MAR-first list and N + 1 under the APR-first list.
            If intMonthRange = 1 Then
                Select Case Me.cboMonth.Text
                    Case "MAR"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "APR"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "MAY"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "JUN"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "JUL"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "AUG"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "SEP"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "OCT"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "NOV"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "DEC"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "JAN"
                        strFinYear = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1
                    Case "FEB"
                        strFinYear = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1
                End Select
            Else
                Select Case Me.cboMonth.Text
                    Case "APR"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "MAY"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "JUN"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "JUL"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "AUG"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "SEP"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "OCT"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "NOV"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "DEC"
                        strFinYear = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    Case "JAN"
                        strFinYear = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1
                    Case "FEB"
                        strFinYear = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1
                    Case "MAR"

                        strFinYear = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1
                End Select
            End If

            ' LoadStructure must run first, because LoadPaysheetDetails reads the datasets and
            ' counters it sets.
            LoadStructure()
            LoadPaysheetDetails()
        End If
    End Sub

    ''' <summary>
    ''' A department change rebuilds both the structure and the details, because the department
    ''' filter is part of the query in LoadStructure.
    ''' </summary>
    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        If cboDepartment.SelectedIndex <> -1 Then
            LoadStructure()
            LoadPaysheetDetails()
        End If
    End Sub

    ''' <summary>
    ''' Prints the grid with a heading of the organisation's full name, the month and strFinYear,
    ''' and the department.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim FullName As String = String.Empty
        Dim FatherName As String = String.Empty
        Dim DOB As String = String.Empty
        Dim EmpCode As String = String.Empty
        Dim MarritalStatus As String = String.Empty
        Dim strHead As String, strFoot As String

        ' In Visual Basic a String equals Nothing when it is empty. Each name part is therefore
        ' added only when it has text, and the middle and last names only when the first name
        ' has text.
        If Not frmOrganisationIndex.txtFirstName.Text = Nothing Then
            FullName = frmOrganisationIndex.txtFirstName.Text
            If Not frmOrganisationIndex.txtMiddleName.Text = Nothing Then
                FullName = FullName + " " + frmOrganisationIndex.txtMiddleName.Text
            End If
            If Not frmOrganisationIndex.txtLastName.Text = Nothing Then
                FullName = FullName + " " + frmOrganisationIndex.txtLastName.Text
            End If
        End If

        ' Printing happens only when the grid is the active control; otherwise the click does
        ' nothing.
        Select Case ActiveControl.Name
            Case "sprPaysheet"
                ' The heading uses FarPoint print codes for centring, font size, bold and new
                ' line, with the name, the month heading and the department on separate lines.
                strHead = "/c/fz""10""/fb1 " & FullName & "/n" & "/c/fz""10""/fb1 PAYSHEET FOR THE MONTH OF  " & Me.cboMonth.Text & "-" & strFinYear & "/n" & "  " & "/n" & " " & "/n" & "/fz""9""/fb1DEPARTMENT: " & UCase(Me.cboDepartment.Text) & "/n"
                PrintSpreadSheet(sprPaysheet, strHead, strFoot)

        End Select
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' The grid is exported as it stands on screen, including the totals and signature rows.
        ExportoExcel(sprPaysheet)

    End Sub
    ''' <summary>
    ''' Adds grouping commas to the whole-number part of an amount given as text and keeps whatever
    ''' follows the first decimal point.
    ''' </summary>
    Public Function CommaSeparatedAmt(ByVal DblAmount As String) As String
        Dim retunamount As String
        Dim First As String = ""
        Dim strFirst As String = ""
        Dim strSecond As String = ""
        Dim strThird As String = ""

        Dim SubAmount As String() = Split(DblAmount, ".")
        ' Grouping depends only on the digit count of the whole part. A count below 4, or above 9,
        ' leaves the digits as given.
        Select Case SubAmount(0).Length

            Case Is < 4
                strFirst = SubAmount(0)
            Case 4
                strFirst = SubAmount(0).ToString.Substring(0, 1)
                strSecond = SubAmount(0).ToString.Substring(1, 3)
                strFirst = strFirst & "," & strSecond
            Case 5
                strFirst = SubAmount(0).ToString.Substring(0, 2)
                strSecond = SubAmount(0).ToString.Substring(2, 3)
                strFirst = strFirst & "," & strSecond
            ' Six digits are grouped 1-2-3, so 123456 becomes 1,23,456.
            Case 6
                strFirst = SubAmount(0).ToString.Substring(0, 1)
                strSecond = SubAmount(0).ToString.Substring(1, 2)
                strThird = SubAmount(0).ToString.Substring(3, 3)
                strFirst = strFirst & "," & strSecond & "," & strThird
            ' Seven to nine digits are grouped in threes from the right; for example, 1234567
            ' becomes 1,234,567 and 12345678 becomes 12,345,678.
            Case 7
                strFirst = SubAmount(0).ToString.Substring(0, 1)
                strSecond = SubAmount(0).ToString.Substring(1, 3)
                strThird = SubAmount(0).ToString.Substring(4, 3)
                strFirst = strFirst & "," & strSecond & "," & strThird
            Case 8
                strFirst = SubAmount(0).ToString.Substring(0, 2)
                strSecond = SubAmount(0).ToString.Substring(2, 3)
                strThird = SubAmount(0).ToString.Substring(5, 3)
                strFirst = strFirst & "," & strSecond & "," & strThird
            Case 9
                strFirst = SubAmount(0).ToString.Substring(0, 3)
                strSecond = SubAmount(0).ToString.Substring(3, 3)
                strThird = SubAmount(0).ToString.Substring(6, 3)
                strFirst = strFirst & "," & strSecond & "," & strThird
            Case Else
                strFirst = SubAmount(0)

        End Select

        ' With no decimal point, ".00" is appended, so 5000 becomes 5,000.00. An existing fraction
        ' is kept as written, so 1234.5 becomes 1,234.5.
        If SubAmount.Length = 1 Then
            retunamount = strFirst & ".00"
        Else
            retunamount = strFirst & "." & SubAmount(1)

        End If

        Return retunamount
    End Function

End Class
