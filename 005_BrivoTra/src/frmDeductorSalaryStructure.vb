Imports System.Data.SqlClient

''' <summary>
''' The organisation's salary structure of a financial year: its year range ([Deductor FY Range Info]: the month the
''' year starts in, the days a month's period starts and ends on, the week's first and last day) and its earning and
''' deduction heads ([Deductor Salary Structure], one row a head), which the payroll screens read as the newest at or
''' before their year. Save writes both for the chosen year, gives each head its float column in the tables that keep
''' one column per head, and records each head added, changed or removed in [Salary Structure Transaction Log].
''' </summary>
Public Class frmDeductorSalaryStructure

    ''' <summary>
    ''' Setting cboFinancialYear.SelectedIndex in Load raises SelectedIndexChanged. This flag makes
    ''' LoadStructure return at once until Load has filled everything, and then Load calls it a
    ''' single time itself.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ' The tables that keep one float column per head: the saved salaries (built by UpdateDataBaseFrom830To831) and the pay scale.
    Dim strHeadTables() As String = New String() {"Monthly Salary Details", "Deductor Salray Detail"}
    ' The structure rows as they were loaded, to tell what a save changes.
    Dim dtLoadedHeads As New DataTable

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmDeductorSalaryStructure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Doubling "&" keeps WinForms from reading it as an access-key marker in the label.
            lblDeductorName.Text = "Salary Structure - " & Replace(Trim(frmOrganisationIndex.lblOrganisationName.Text), "&", "&&")
            cboMonthStartFrom.Items.Clear()
            cboMonthEndAt.Items.Clear()
            ' "Month End" is the first choice for the period's last day. Day numbers are padded to
            ' two digits ("01" to "31") because SetListText accepts a stored value only when it
            ' matches an item exactly.
            cboMonthEndAt.Items.Add("Month End")
            For intDay As Integer = 1 To 31
                cboMonthStartFrom.Items.Add(Format(intDay, "00"))
                cboMonthEndAt.Items.Add(Format(intDay, "00"))
            Next

            ' The predefined heads, then the other heads the organisations already use.
            lstPredefinedHeads.Items.Clear()
            LoanIncomeHeadList(lstPredefinedHeads)
            Dim dtOtherHeads As New DataTable
            CheckDatabaseConnection()
            ' The query has no organisation filter, so heads from every organisation's structure
            ' are offered. Union drops repeats across the two columns: a head used as an earning
            ' by one organisation and as a deduction by another appears once. Contains then skips
            ' the heads that are already predefined.
            Dim adOtherHeads As New SqlDataAdapter("Select SalaryDetails As Head From [Deductor Salary Structure] Where SalaryDetails <> ''" & _
                                                   " Union Select DeductionDetails From [Deductor Salary Structure] Where DeductionDetails <> ''", cnTpForms)
            adOtherHeads.Fill(dtOtherHeads)
            For Each drHead As DataRow In dtOtherHeads.Rows
                If Not lstPredefinedHeads.Items.Contains(drHead(0).ToString) Then lstPredefinedHeads.Items.Add(drHead(0).ToString)
            Next

            cboFinancialYear.Items.Clear()
            ' The year list and the selected index are copied from the organisation index, so the
            ' same position selects the same year there and here.
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Me.Text = Me.Text & " (Read Only)"
            End If
            ' The flag is cleared before LoadStructure, which would otherwise return at once.
            ' Finally clears it again when Load fails earlier.
            blnFormLoadInProgress = False
            LoadStructure()
        Catch ex As Exception
            LogError(ex.Message, "frmDeductorSalaryStructure - Load", True)
        Finally
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the year range and heads in force for the chosen year: the newest saved at or before it, as the payroll
    ''' screens read them. With none saved, the year starts in April, months run from the 1st to the month's end, weeks
    ''' from Monday to Sunday, and Basic Pay* is the first earning.
    ''' </summary>
    Private Sub LoadStructure()
        ' Defaults are written first, and stored values then overwrite them field by field.
        ' SetListText ignores a stored value that is not in its list, so that field keeps the
        ' default.
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            cboStartingYear.Text = "APR"
            cboMonthStartFrom.Text = "01"
            cboMonthEndAt.Text = "Month End"
            cboMonthOf.SelectedIndex = 0
            cboWeekStartFrom.Text = "MON"
            cboWeekEndAt.Text = "SUN"
            ' The row in force is the newest year at or before the chosen one. With rows saved for
            ' an earlier and a later year, choosing a year between them shows the earlier row.
            ' Choosing a year before both shows the defaults.
            Dim dtRange As DataTable = StructureRows("Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=@AssesseeNo And FinancialYear=" & _
                                                     "(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=@AssesseeNo And FinancialYear<=@FinancialYear)")
            If dtRange.Rows.Count > 0 Then
                SetListText(cboStartingYear, dtRange.Rows(0)("StartingYear"))
                SetListText(cboMonthStartFrom, dtRange.Rows(0)("MonthStartFrom"))
                SetListText(cboMonthEndAt, dtRange.Rows(0)("MonthEndAT"))
                ' MonthOF 1 starts a period in its own month; another value in the month before.
                If Not IsDBNull(dtRange.Rows(0)("MonthOF")) Then cboMonthOf.SelectedIndex = IIf(Val(dtRange.Rows(0)("MonthOF").ToString) = MonthStart.From_Cureent_Month, 0, 1)
                SetListText(cboWeekStartFrom, dtRange.Rows(0)("WeekStartFrom"))
                SetListText(cboWeekEndAt, dtRange.Rows(0)("WeekEndAt"))
            End If

            ' dtLoadedHeads is the set save compares against. When the chosen year has no rows of
            ' its own, this is an earlier year's set, so a first save for a new year logs only
            ' what differs from the inherited heads. Heads are keyed by both AssesseeNo and
            ' DeductorId.
            dtLoadedHeads = StructureRows("Select * From [Deductor Salary Structure] Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And FinancialYear=" & _
                                          "(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And FinancialYear<=@FinancialYear)")
            ' Both grids are emptied first so heads from the year shown before cannot remain.
            ' AddEarning and AddDeduction then grow the grids row by row through FreeRow.
            sprEarnings_Sheet1.RowCount = 0
            sprDeductions_Sheet1.RowCount = 0
            For Each drHead As DataRow In dtLoadedHeads.Rows
                If Trim(drHead("SalaryDetails").ToString) <> "" Then
                    AddEarning(drHead("SalaryDetails").ToString, drHead("AllType").ToString, Flag(drHead, "PFApplicable"), Flag(drHead, "ComputeESICON"), _
                               Flag(drHead, "PTApplicable"), Flag(drHead, "ComputeLeaveEncashmentOn"), Flag(drHead, "DonotInCludeInTaxComputation"))
                End If
                ' Each stored row can carry one earning and one deduction. A side with a blank
                ' name is skipped, which drops the filler halves that save writes when the two
                ' lists differ in length.
                If Trim(drHead("DeductionDetails").ToString) <> "" Then AddDeduction(drHead("DeductionDetails").ToString, drHead("DedType").ToString)
            Next
            ' With no rows at all, Basic Pay* is offered as a Monthly earning with PF, ESIC, PT
            ' and leave encashment on and "not in tax" off.
            If dtLoadedHeads.Rows.Count = 0 Then AddEarning("Basic Pay*", "Monthly", True, True, True, True, False)
            ' Spare rows to type further heads into.
            sprEarnings_Sheet1.RowCount = sprEarnings_Sheet1.RowCount + 5
            sprDeductions_Sheet1.RowCount = sprDeductions_Sheet1.RowCount + 5
        Catch ex As Exception
            LogError(ex.Message, "frmDeductorSalaryStructure - LoadStructure", True)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the year reloads both grids, which discards any unsaved edits.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        LoadStructure()
    End Sub

    ''' <summary>
    ''' A double-click on the list also adds the head. New earnings start as Monthly, with ESIC and
    ''' PT on and PF, leave encashment and "not in tax" off. ListedRow keeps a head from being
    ''' listed twice in the same grid.
    ''' </summary>
    Private Sub btnAddEarning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEarning.Click, lstPredefinedHeads.DoubleClick
        If lstPredefinedHeads.SelectedIndex = -1 Then Exit Sub
        If ListedRow(sprEarnings_Sheet1, lstPredefinedHeads.Text) = -1 Then AddEarning(lstPredefinedHeads.Text, "Monthly", False, True, True, False, False)
    End Sub

    Private Sub btnAddDeduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDeduction.Click
        If lstPredefinedHeads.SelectedIndex = -1 Then Exit Sub
        ' A new deduction carries only its type, Monthly.
        If ListedRow(sprDeductions_Sheet1, lstPredefinedHeads.Text) = -1 Then AddDeduction(lstPredefinedHeads.Text, "Monthly")
    End Sub

    ''' <summary>
    ''' Writes the year range and the heads listed (a head whose name is cleared is removed) for the chosen year, adds
    ''' each head's column where it is missing and logs the heads that changed.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strFY As String, strHead As String
        Dim intRow As Integer
        Dim cmdSave As SqlCommand
        Try
            ' Exit Sub here still passes through Finally, which restores the cursor.
            If blnReadOnly = True And Not blnAdminLevel = True Then Exit Sub
            If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
            ' At least one earning or one deduction must be listed. A grid holding only blank
            ' names counts as empty.
            If ListedRows(sprEarnings_Sheet1).Count = 0 And ListedRows(sprDeductions_Sheet1).Count = 0 Then
                MsgBox("Please give the Salary structure.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The year key is the first four characters of the year's text. StructureRows uses the
            ' same key, so a reload finds exactly the rows written here.
            strFY = Strings.Left(cboFinancialYear.Text, 4)
            CheckDatabaseConnection()

            ' Only the chosen year's range row is replaced. When the form showed an earlier year's
            ' range, this save creates the chosen year's own row and leaves the earlier one as it
            ' was.
            cmdSave = StructureCommand("Delete From [Deductor FY Range Info] Where DeductorAssesseeNo=@AssesseeNo And FinancialYear=@FinancialYear" & vbCrLf & _
                                       "Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOF,WeekStartFrom,WeekEndAt)" & _
                                       " Values (@AssesseeNo,@FinancialYear,@StartingYear,@MonthStartFrom,@MonthEndAT,@MonthOF,@WeekStartFrom,@WeekEndAt)", strFY)
            cmdSave.Parameters.AddWithValue("@StartingYear", cboStartingYear.Text)
            cmdSave.Parameters.AddWithValue("@MonthStartFrom", cboMonthStartFrom.Text)
            cmdSave.Parameters.AddWithValue("@MonthEndAT", cboMonthEndAt.Text)
            ' Index 1 is stored as 2, and index 0 as MonthStart.From_Cureent_Month. LoadStructure
            ' maps From_Cureent_Month back to index 0 and any other stored value to index 1.
            cmdSave.Parameters.AddWithValue("@MonthOF", IIf(cboMonthOf.SelectedIndex = 1, 2, MonthStart.From_Cureent_Month))
            cmdSave.Parameters.AddWithValue("@WeekStartFrom", cboWeekStartFrom.Text)
            cmdSave.Parameters.AddWithValue("@WeekEndAt", cboWeekEndAt.Text)
            cmdSave.ExecuteNonQuery()
            ' The shared intWeekstartFrom is updated from the week start just saved.
            intWeekstartFrom = WeekDayNumber(cboWeekStartFrom.Text)

            ' The year's heads are written afresh, in the order listed, which is the order the payroll screens show them
            ' in: the n-th row holds the n-th earning with its settings and the n-th deduction, as the pay sheet pairs them.
            StructureCommand("Delete From [Deductor Salary Structure] Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And FinancialYear=@FinancialYear", strFY).ExecuteNonQuery()
            ' ListedRows skips blank names and repeated names. A head listed twice is saved once,
            ' at its first row, and a row whose name was cleared drops out, which is how a head is
            ' removed.
            Dim lstEarnings As List(Of Integer) = ListedRows(sprEarnings_Sheet1)
            Dim lstDeductions As List(Of Integer) = ListedRows(sprDeductions_Sheet1)
            Dim lstSaved As New List(Of String)
            ' The two lists are paired by position. For example, 4 earnings and 2 deductions give
            ' 4 rows, and the last 2 carry an empty DeductionDetails with a Null DedType.
            For intHead As Integer = 0 To Math.Max(lstEarnings.Count, lstDeductions.Count) - 1
                ' NullIf stores an unchecked "not in tax" as Null and a checked one as 1. Flag
                ' reads Null back as False, so loading gives the same state.
                cmdSave = StructureCommand("Insert Into [Deductor Salary Structure] (AssesseeNo,DeductorId,FinancialYear,SalaryDetails,AllType,PFApplicable,ComputeESICON,PTApplicable,ComputeLeaveEncashmentOn,DonotInCludeInTaxComputation,DeductionDetails,DedType)" & _
                                           " Values (@AssesseeNo,@DeductorId,@FinancialYear,@SalaryDetails,@AllType,@PFApplicable,@ComputeESICON,@PTApplicable,@ComputeLeaveEncashmentOn,NullIf(@DonotInCludeInTaxComputation,0),@DeductionDetails,@DedType)", strFY)
                If intHead < lstEarnings.Count Then
                    intRow = lstEarnings(intHead)
                    cmdSave.Parameters.AddWithValue("@SalaryDetails", Trim(sprEarnings_Sheet1.Cells(intRow, 0).Text))
                    ' A blank pay type is saved as Monthly, the same default LoadedSettings
                    ' applies to what was loaded.
                    cmdSave.Parameters.AddWithValue("@AllType", IIf(Trim(sprEarnings_Sheet1.Cells(intRow, 1).Text) = "", "Monthly", Trim(sprEarnings_Sheet1.Cells(intRow, 1).Text)))
                    cmdSave.Parameters.AddWithValue("@PFApplicable", Checked(sprEarnings_Sheet1, intRow, 2))
                    cmdSave.Parameters.AddWithValue("@ComputeESICON", Checked(sprEarnings_Sheet1, intRow, 3))
                    cmdSave.Parameters.AddWithValue("@PTApplicable", Checked(sprEarnings_Sheet1, intRow, 4))
                    cmdSave.Parameters.AddWithValue("@ComputeLeaveEncashmentOn", Checked(sprEarnings_Sheet1, intRow, 5))
                    cmdSave.Parameters.AddWithValue("@DonotInCludeInTaxComputation", Checked(sprEarnings_Sheet1, intRow, 6))
                Else
                    ' The filler earning half gets an empty name and Null settings, so
                    ' LoadStructure skips it.
                    cmdSave.Parameters.AddWithValue("@SalaryDetails", "")
                    For Each strFlag As String In New String() {"@AllType", "@PFApplicable", "@ComputeESICON", "@PTApplicable", "@ComputeLeaveEncashmentOn", "@DonotInCludeInTaxComputation"}
                        cmdSave.Parameters.AddWithValue(strFlag, DBNull.Value)
                    Next
                End If
                If intHead < lstDeductions.Count Then
                    intRow = lstDeductions(intHead)
                    cmdSave.Parameters.AddWithValue("@DeductionDetails", Trim(sprDeductions_Sheet1.Cells(intRow, 0).Text))
                    cmdSave.Parameters.AddWithValue("@DedType", IIf(Trim(sprDeductions_Sheet1.Cells(intRow, 1).Text) = "", "Monthly", Trim(sprDeductions_Sheet1.Cells(intRow, 1).Text)))
                Else
                    cmdSave.Parameters.AddWithValue("@DeductionDetails", "")
                    cmdSave.Parameters.AddWithValue("@DedType", DBNull.Value)
                End If
                cmdSave.ExecuteNonQuery()
                ' The saved names are read back from the parameters, already trimmed. The "E" and
                ' "D" prefixes keep an earning and a deduction of the same name apart in lstSaved.
                If intHead < lstEarnings.Count Then
                    strHead = cmdSave.Parameters("@SalaryDetails").Value
                    lstSaved.Add("E" & strHead)
                    ' AddHeadColumns runs for every saved head on every save and adds a column
                    ' only where one is missing.
                    AddHeadColumns(strHead)
                    ' The new settings text is built from the parameter values just inserted.
                    ' LogIfChanged compares it with the same text built from the loaded row.
                    LogIfChanged(strFY, True, strHead, EarningSettings(cmdSave.Parameters("@AllType").Value, cmdSave.Parameters("@PFApplicable").Value, cmdSave.Parameters("@ComputeESICON").Value, _
                                                                        cmdSave.Parameters("@PTApplicable").Value, cmdSave.Parameters("@ComputeLeaveEncashmentOn").Value, cmdSave.Parameters("@DonotInCludeInTaxComputation").Value), cmdSave)
                End If
                If intHead < lstDeductions.Count Then
                    strHead = cmdSave.Parameters("@DeductionDetails").Value
                    lstSaved.Add("D" & strHead)
                    AddHeadColumns(strHead)
                    LogIfChanged(strFY, False, strHead, DeductionSettings(cmdSave.Parameters("@DedType").Value), cmdSave)
                End If
            Next
            ' The heads loaded and no longer listed were removed.
            For Each drHead As DataRow In dtLoadedHeads.Rows
                ' A loaded earning not among the saved names is logged as removed (flag 3), with
                ' the settings it had when loaded.
                If Trim(drHead("SalaryDetails").ToString) <> "" AndAlso Not lstSaved.Contains("E" & Trim(drHead("SalaryDetails").ToString)) Then
                    LogHeadChange(strFY, True, Trim(drHead("SalaryDetails").ToString), 3, Flag(drHead, "PFApplicable"), Flag(drHead, "PTApplicable"), Flag(drHead, "DonotInCludeInTaxComputation"), LoadedSettings(drHead, True), "")
                End If
                If Trim(drHead("DeductionDetails").ToString) <> "" AndAlso Not lstSaved.Contains("D" & Trim(drHead("DeductionDetails").ToString)) Then
                    ' Removed deductions carry no PF, PT or exemption flags, so all three are
                    ' logged as False.
                    LogHeadChange(strFY, False, Trim(drHead("DeductionDetails").ToString), 3, False, False, False, LoadedSettings(drHead, False), "")
                End If
            Next
            MsgBox("Salary Structure saved successfully.", MsgBoxStyle.Information)
            ' Reloading refreshes dtLoadedHeads, so the next save is compared with this one
            ' instead of with the rows shown before it.
            LoadStructure()
        Catch ex As Exception
            ' On an error the grid is not reloaded, so dtLoadedHeads still holds the rows loaded
            ' before this save.
            LogError(ex.Message, "frmDeductorSalaryStructure - btnSave_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>Gives the head its float column in each table that keeps one column per head, where it has none.</summary>
    Private Sub AddHeadColumns(ByVal strHead As String)
        ' Each table in strHeadTables is checked on its own, so a head can gain a column in one
        ' table while the other already had it.
        For Each strTable As String In strHeadTables
            Dim cmdColumn As New SqlCommand("Select Column_name From INFORMATION_SCHEMA.COLUMNS Where Table_name=@Table And Column_name=@Head", cnTpForms)
            cmdColumn.Parameters.AddWithValue("@Table", strTable)
            cmdColumn.Parameters.AddWithValue("@Head", strHead)
            ' ExecuteScalar returns Nothing when INFORMATION_SCHEMA has no row for that table and
            ' column name.
            If cmdColumn.ExecuteScalar() Is Nothing Then
                ' A closing bracket in the name is doubled, so the name stays one quoted identifier, as UpdateDataBaseFrom830To831 does.
                cmdColumn = New SqlCommand("Alter Table [" & strTable & "] Add [" & Replace(strHead, "]", "]]") & "] [float] Null", cnTpForms)
                ' A CommandTimeout of 0 lets the Alter Table run with no time limit.
                cmdColumn.CommandTimeout = 0
                cmdColumn.ExecuteNonQuery()
            End If
        Next
    End Sub

    ''' <summary>Logs a head that is new (1) or whose settings differ from those loaded (2).</summary>
    Private Sub LogIfChanged(ByVal strFY As String, ByVal blnEarning As Boolean, ByVal strHead As String, ByVal strSettings As String, ByVal cmdSaved As SqlCommand)
        ' The loaded row is found by its trimmed name in the same column, earnings or deductions.
        ' The first match wins.
        Dim strColumn As String = IIf(blnEarning, "SalaryDetails", "DeductionDetails")
        Dim drLoaded As DataRow = Nothing
        For Each drHead As DataRow In dtLoadedHeads.Rows
            If Trim(drHead(strColumn).ToString) = strHead Then drLoaded = drHead : Exit For
        Next
        ' These stay False for deductions, because only earnings set them. The log row then holds
        ' False for PF, PT and exemption.
        Dim blnPF, blnPT, blnExempted As Boolean
        If blnEarning Then
            blnPF = cmdSaved.Parameters("@PFApplicable").Value
            blnPT = cmdSaved.Parameters("@PTApplicable").Value
            blnExempted = cmdSaved.Parameters("@DonotInCludeInTaxComputation").Value
        End If
        If drLoaded Is Nothing Then
            LogHeadChange(strFY, blnEarning, strHead, 1, blnPF, blnPT, blnExempted, strSettings, "")
        ElseIf LoadedSettings(drLoaded, blnEarning) <> strSettings Then
            LogHeadChange(strFY, blnEarning, strHead, 2, blnPF, blnPT, blnExempted, strSettings, LoadedSettings(drLoaded, blnEarning))
        End If
    End Sub

    ''' <summary>
    ''' One row of the log: the head with its flag (1 added, 2 changed, 3 removed) under the earning or the deduction
    ''' columns, its settings after the change (or before a removal) and, for a change, those before.
    ''' </summary>
    Private Sub LogHeadChange(ByVal strFY As String, ByVal blnEarning As Boolean, ByVal strHead As String, ByVal intFlag As Integer, ByVal blnPF As Boolean, _
                              ByVal blnPT As Boolean, ByVal blnExempted As Boolean, ByVal strDescription As String, ByVal strDescription1 As String)
        ' Only one of the earning and deduction column pairs is filled in each row, and the other
        ' pair is Null.
        Dim cmdLog As New SqlCommand("Insert Into [Salary Structure Transaction Log] (DeductorAssesseeNo,FY,TransactionDate,UserName,SalaryHead,SalaryFlag,PFApplicable,PTApplicable,Exempted,DeductionHead,DeductionFlag,strDescription,strDescription1)" & _
                                     " Values (@DeductorAssesseeNo,@FY,@TransactionDate,@UserName,@SalaryHead,@SalaryFlag,@PFApplicable,@PTApplicable,@Exempted,@DeductionHead,@DeductionFlag,@strDescription,@strDescription1)", cnTpForms)
        cmdLog.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        cmdLog.Parameters.AddWithValue("@FY", strFY)
        ' Now is the local date and time of the machine running the form.
        cmdLog.Parameters.AddWithValue("@TransactionDate", Now)
        cmdLog.Parameters.AddWithValue("@UserName", strLoginUserName)
        cmdLog.Parameters.AddWithValue("@SalaryHead", IIf(blnEarning, strHead, DBNull.Value))
        cmdLog.Parameters.AddWithValue("@SalaryFlag", IIf(blnEarning, intFlag, DBNull.Value))
        cmdLog.Parameters.AddWithValue("@PFApplicable", blnPF)
        cmdLog.Parameters.AddWithValue("@PTApplicable", blnPT)
        cmdLog.Parameters.AddWithValue("@Exempted", blnExempted)
        cmdLog.Parameters.AddWithValue("@DeductionHead", IIf(blnEarning, DBNull.Value, strHead))
        cmdLog.Parameters.AddWithValue("@DeductionFlag", IIf(blnEarning, DBNull.Value, intFlag))
        cmdLog.Parameters.AddWithValue("@strDescription", strDescription)
        cmdLog.Parameters.AddWithValue("@strDescription1", strDescription1)
        cmdLog.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The output looks like "Paid: Monthly, PF: Yes, ESIC: Yes, PT: Yes, Leave Encashment: Yes,
    ''' Not in Tax: No". Change detection compares these strings, so the saved side and the loaded
    ''' side must build them the same way.
    ''' </summary>
    Private Function EarningSettings(ByVal strType As String, ByVal blnPF As Boolean, ByVal blnESIC As Boolean, ByVal blnPT As Boolean, ByVal blnLeave As Boolean, ByVal blnNotInTax As Boolean) As String
        Return "Paid: " & strType & ", PF: " & YesNo(blnPF) & ", ESIC: " & YesNo(blnESIC) & ", PT: " & YesNo(blnPT) & _
               ", Leave Encashment: " & YesNo(blnLeave) & ", Not in Tax: " & YesNo(blnNotInTax)
    End Function

    Private Function DeductionSettings(ByVal strType As String) As String
        Return "Deducted: " & strType
    End Function

    ''' <summary>
    ''' A blank type defaults to Monthly here as it does on save. Without this, a stored blank type
    ''' would differ from the saved "Monthly" and be logged as a change every time.
    ''' </summary>
    Private Function LoadedSettings(ByVal drHead As DataRow, ByVal blnEarning As Boolean) As String
        If blnEarning Then
            Return EarningSettings(IIf(Trim(drHead("AllType").ToString) = "", "Monthly", Trim(drHead("AllType").ToString)), Flag(drHead, "PFApplicable"), Flag(drHead, "ComputeESICON"), _
                                   Flag(drHead, "PTApplicable"), Flag(drHead, "ComputeLeaveEncashmentOn"), Flag(drHead, "DonotInCludeInTaxComputation"))
        End If
        Return DeductionSettings(IIf(Trim(drHead("DedType").ToString) = "", "Monthly", Trim(drHead("DedType").ToString)))
    End Function

    Private Function YesNo(ByVal blnValue As Boolean) As String
        Return IIf(blnValue, "Yes", "No")
    End Function

    Private Function Flag(ByVal drHead As DataRow, ByVal strColumn As String) As Boolean
        ' DBNull reads as False, which also covers the Null that NullIf stores for an unchecked
        ' "not in tax".
        Return Not IsDBNull(drHead(strColumn)) AndAlso CBool(drHead(strColumn))
    End Function

    Private Function Checked(ByVal shtHeads As FarPoint.Win.Spread.SheetView, ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        Dim objValue As Object = shtHeads.Cells(intRow, intCol).Value
        ' A checkbox cell never touched, such as one in a spare row, holds Nothing, which is
        ' treated as False.
        Return objValue IsNot Nothing AndAlso Not IsDBNull(objValue) AndAlso CBool(objValue)
    End Function

    Private Sub AddEarning(ByVal strHead As String, ByVal strType As String, ByVal blnPF As Boolean, ByVal blnESIC As Boolean, ByVal blnPT As Boolean, ByVal blnLeave As Boolean, ByVal blnNotInTax As Boolean)
        ' A head is written into the first blank row, so it fills a spare row before the grid
        ' grows.
        Dim intRow As Integer = FreeRow(sprEarnings_Sheet1)
        sprEarnings_Sheet1.Cells(intRow, 0).Text = strHead
        sprEarnings_Sheet1.Cells(intRow, 1).Text = IIf(Trim(strType) = "", "Monthly", strType)
        sprEarnings_Sheet1.Cells(intRow, 2).Value = blnPF
        sprEarnings_Sheet1.Cells(intRow, 3).Value = blnESIC
        sprEarnings_Sheet1.Cells(intRow, 4).Value = blnPT
        sprEarnings_Sheet1.Cells(intRow, 5).Value = blnLeave
        sprEarnings_Sheet1.Cells(intRow, 6).Value = blnNotInTax
    End Sub

    Private Sub AddDeduction(ByVal strHead As String, ByVal strType As String)
        Dim intRow As Integer = FreeRow(sprDeductions_Sheet1)
        sprDeductions_Sheet1.Cells(intRow, 0).Text = strHead
        sprDeductions_Sheet1.Cells(intRow, 1).Text = IIf(Trim(strType) = "", "Monthly", strType)
    End Sub

    ''' <summary>The first row with no head, the grid growing by one when every row has one.</summary>
    Private Function FreeRow(ByVal shtHeads As FarPoint.Win.Spread.SheetView) As Integer
        ' With rows 0 to 2 named and row 3 blank, the result is 3. When every row is named, one
        ' row is appended and its index returned.
        For intRow As Integer = 0 To shtHeads.RowCount - 1
            If Trim(shtHeads.Cells(intRow, 0).Text) = "" Then Return intRow
        Next
        shtHeads.RowCount = shtHeads.RowCount + 1
        Return shtHeads.RowCount - 1
    End Function

    ''' <summary>The row that lists the head, or -1.</summary>
    Private Function ListedRow(ByVal shtHeads As FarPoint.Win.Spread.SheetView, ByVal strHead As String) As Integer
        For intRow As Integer = 0 To shtHeads.RowCount - 1
            ' The trimmed cell text must equal the given name exactly. Names differing in case or
            ' inner spacing count as different heads.
            If Trim(shtHeads.Cells(intRow, 0).Text) = strHead Then Return intRow
        Next
        Return -1
    End Function

    ''' <summary>The rows that list a head, each head once, in their order.</summary>
    Private Function ListedRows(ByVal shtHeads As FarPoint.Win.Spread.SheetView) As List(Of Integer)
        Dim lstRows As New List(Of Integer)
        Dim lstHeads As New List(Of String)
        For intRow As Integer = 0 To shtHeads.RowCount - 1
            ' Example: rows named "Basic", "", "HRA", "Basic" give [0, 2].
            If Trim(shtHeads.Cells(intRow, 0).Text) <> "" AndAlso Not lstHeads.Contains(Trim(shtHeads.Cells(intRow, 0).Text)) Then
                lstHeads.Add(Trim(shtHeads.Cells(intRow, 0).Text))
                lstRows.Add(intRow)
            End If
        Next
        Return lstRows
    End Function

    Private Sub SetListText(ByVal cboList As ComboBox, ByVal objValue As Object)
        ' The value must equal an item exactly. For example, a stored "5" would not select "05",
        ' and the field would keep its default.
        If Not IsDBNull(objValue) AndAlso cboList.Items.Contains(objValue.ToString) Then cboList.Text = objValue.ToString
    End Sub

    Private Function StructureCommand(ByVal strSql As String, ByVal strFY As String) As SqlCommand
        ' All three parameters are bound every time. Each query uses the ones it needs, for
        ' example the range table takes no @DeductorId.
        Dim cmdStructure As New SqlCommand(strSql, cnTpForms)
        cmdStructure.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        cmdStructure.Parameters.AddWithValue("@DeductorId", intDeductorId)
        cmdStructure.Parameters.AddWithValue("@FinancialYear", strFY)
        Return cmdStructure
    End Function

    Private Function StructureRows(ByVal strSql As String) As DataTable
        Dim dtRows As New DataTable
        CheckDatabaseConnection()
        ' The year key is the first four characters of the year's text, the same key btnSave_Click
        ' writes with.
        Dim adRows As New SqlDataAdapter(StructureCommand(strSql, Strings.Left(cboFinancialYear.Text, 4)))
        adRows.Fill(dtRows)
        Return dtRows
    End Function

End Class
