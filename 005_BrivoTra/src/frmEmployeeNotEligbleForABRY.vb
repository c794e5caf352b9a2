' Lists the employees of the deductor given by intDeductorId who are marked eligible for ABRY,
' have PF applicable and have no leaving date, showing each one's PF applicable date and the date
' two years later, and exports that grid as an HTML-formatted .xls file. Choosing a financial year
' runs LoadMonthCombo, which reads the deductor's month-range settings into the four form fields
' and fills cboMonth, and then preselects a month. Choosing a month turns those fields into
' dd/MM/yyyy strings in lblPeriodFrom and lblPeriodTo and calls LoadEmployeeList. That query
' compares lblPeriodTo against each two-year date. The SQL text, command, reader and connection
' are shared variables declared outside this class.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient

Public Class frmEmployeeNotEligbleForABRY

    ''' <summary>
    ''' Period settings loaded by LoadMonthCombo and read by cboMonth_SelectedIndexChanged.
    ''' strMonthStart and strMonthEnd are day-of-month strings placed before the month, and the
    ''' value "Month End" in strMonthEnd selects plain calendar months instead.
    ''' </summary>
    Dim strMonthStart As String
    Dim strMonthEnd As String
    Dim strWeekStartFrom As String
    ''' <summary>
    ''' When 1, a custom period starts in the selected month and ends in the next one; any other
    ''' value starts it in the previous month and ends it in the selected one.
    ''' </summary>
    Dim MonthStartStatuas As Integer

    ''' <summary>
    ''' Only copies the financial-year text from frmOrganisationIndex; the month list and period are
    ''' built when cboFY's selection changes.
    ''' </summary>
    Private Sub frmEmployeeNotEligbleForABRY_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboFY.Text = frmOrganisationIndex.cboFinancialYear.Text
    End Sub

    ''' <summary>
    ''' Reads the deductor's month settings for the chosen financial year and fills cboMonth in the
    ''' order its year starts; on any error it logs and still runs the cleanup block.
    ''' </summary>
    Private Sub LoadMonthCombo()
        On Error GoTo Err_Handler

        CheckDatabaseConnection()
        Dim strAprilMonthStart() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim strMarchMonthStart() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}
        cboMonth.ForeColor = Color.BlueViolet
        cboMonth.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

        ' Defaults used when no settings row exists or a column is null. They are reset on each
        ' call so settings from a previously chosen year do not linger.
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatuas = 1
        strWeekStartFrom = "MON"

        ' Takes the settings row of the latest financial year not after the selected one, so
        ' settings saved for an earlier year carry forward. Only the year is bound as a parameter;
        ' the deductor number is concatenated into the text.
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And   FinancialYear<=@FinancialYear )"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' The first four characters of cboFY are the starting year, e.g. "2023" from a text such
        ' as "2023-2024".
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            If sqlReaderTPForms.Read Then
                strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
                strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT"))
                MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms("WeekStartFrom")), "MON", sqlReaderTPForms("WeekStartFrom"))
                If Not IsDBNull(sqlReaderTPForms("StartingYear")) Then
                    ' The starting month fixes both the item order and intMonthRange, which the
                    ' month handler uses to tell which items fall in the second calendar year. Any
                    ' other value sets intMonthRange to 1 but leaves the existing items in place.
                    ' If no row was read, intMonthRange and the items keep their previous values.
                    Select Case sqlReaderTPForms("StartingYear")
                        Case "MAR"
                            intMonthRange = 1
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strMarchMonthStart)
                        Case "APR"
                            intMonthRange = 2
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strAprilMonthStart)
                        Case Else
                            intMonthRange = 1
                    End Select
                End If
                sqlReaderTPForms.Close()
            End If
        End If

' Cleanup reached both normally and through Resume from the handler. A reader already closed after
' the read is simply closed again, which has no effect.
Err_Executed:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmEmployeeNotEligbleForABRY - LoadMonthCombo", True)
        Resume Err_Executed
    End Sub
    ''' <summary>
    ''' Builds the period labels for the chosen month and reloads the filtered list. In each branch,
    ''' items past the index threshold (JAN–MAR in the April list, JAN–FEB in the March list) take
    ''' the year from the last four characters of cboFY, and the others from the first four. Months
    ''' are zero-padded so lblPeriodTo reads dd/MM/yyyy, the format the query converts with style
    ''' 103.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonth.SelectedIndexChanged
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor
        Dim intFY As Integer
        ' Comparing a string to Nothing in VB is true for an empty string, so blank text or no
        ' selection leaves the labels and grid unchanged.
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        CheckDatabaseConnection()
        ' FindMonth matches only uppercase abbreviations, so UCase makes mixed-case text such as
        ' "Feb" map to 2.
        intFY = FindMonth(UCase(cboMonth.Text))
        If intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then
                If strMonthEnd = "Month End" Then
                    ' Calendar month in the second year: for FEB with cboFY "2023-2024", From is
                    ' "01/02/2024" and To is DaysInMonth(2024, 2) = 29, giving "29/02/2024".
                    lblPeriodFrom.Text = "01/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                    lblPeriodTo.Text = Date.DaysInMonth(Microsoft.VisualBasic.Right(cboFY.Text, 4), intFY).ToString & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        ' Day strings are inserted exactly as stored in the settings. With start
                        ' "26", end "25" and MAR, this gives From "26/03/2024" and To
                        ' "25/04/2024".
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intFY + 1).ToString) = 1, "0" & (intFY + 1).ToString, (intFY + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                    Else
                        ' JAN's previous month is December of the first year, so the year comes
                        ' from the left of cboFY instead of the right.
                        If intFY = 1 Then
                            lblPeriodFrom.Text = strMonthStart & "/" & "12/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intFY - 1).ToString) = 1, "0" & (intFY - 1).ToString, (intFY - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    lblPeriodFrom.Text = "01/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                    lblPeriodTo.Text = Date.DaysInMonth(Microsoft.VisualBasic.Left(cboFY.Text, 4), intFY).ToString & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                Else
                    ' Example with start "26", end "25" and MAY in "2023-2024": From "26/05/2023",
                    ' To "25/06/2023".
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        ' DEC ends in January, which lies in the second year, so the year switches
                        ' to the right of cboFY.
                        If intFY = 12 Then
                            lblPeriodTo.Text = strMonthEnd & "/" & "01/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        Else
                            lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intFY + 1).ToString) = 1, "0" & (intFY + 1).ToString, (intFY + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        End If
                    Else
                        ' APR is the first item of the April list; its previous month is March of
                        ' the first year, written as "03" directly.
                        If intFY = 4 Then
                            lblPeriodFrom.Text = strMonthStart & "/" & "03/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intFY - 1).ToString) = 1, "0" & (intFY - 1).ToString, (intFY - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                    End If
                End If
            End If
        Else
            ' In the March-start list, indexes 10 and 11 are JAN and FEB, the only items in the
            ' second year.
            If cboMonth.SelectedIndex > 9 Then
                If strMonthEnd = "Month End" Then
                    lblPeriodFrom.Text = "01/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                    lblPeriodTo.Text = Date.DaysInMonth(Microsoft.VisualBasic.Right(cboFY.Text, 4), intFY).ToString & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        ' FEB ends in March, written as "03" with the second year; for other
                        ' months the next month number is padded.
                        If intFY = 2 Then
                            lblPeriodTo.Text = strMonthEnd & "/" & "03/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        Else
                            lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intFY + 1).ToString) = 1, "0" & (intFY + 1).ToString, (intFY + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        End If
                    Else
                        ' JAN starts in December of the first year.
                        If intFY = 1 Then
                            lblPeriodFrom.Text = strMonthStart & "/" & "12/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intFY - 1).ToString) = 1, "0" & (intFY - 1).ToString, (intFY - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    lblPeriodFrom.Text = "01/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                    lblPeriodTo.Text = Date.DaysInMonth(Microsoft.VisualBasic.Left(cboFY.Text, 4), intFY).ToString & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        ' DEC ends in January of the second year.
                        If intFY = 12 Then
                            lblPeriodTo.Text = strMonthEnd & "/" & "01/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        Else
                            lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intFY + 1).ToString) = 1, "0" & (intFY + 1).ToString, (intFY + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        End If
                    Else
                        ' MAR is the first item of the March list; its previous month is February
                        ' of the first year.
                        If intFY = 3 Then
                            lblPeriodFrom.Text = strMonthStart & "/" & "02/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intFY - 1).ToString) = 1, "0" & (intFY - 1).ToString, (intFY - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intFY.ToString) = 1, "0" & intFY.ToString, intFY.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                    End If
                End If
            End If
        End If
        ' Reloads only the employees whose two-year date falls before lblPeriodTo.
        Call LoadEmployeeList(False)

Err_Executed:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmEmployeeNotEligbleForABRY  - cboMonth_ClickEvent", True)
        Resume Err_Executed
    End Sub

    ''' <summary>
    ''' Reloads the settings and month list for the new year, then preselects a month: up to the
    ''' 15th the previous month, after it the current one. E.g. on 10 June this gives "May"; on 20
    ''' June, "Jun".
    ''' </summary>
    Private Sub cboFY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFY.SelectedIndexChanged
        On Error GoTo Err_Handler
        If cboFY.SelectedIndex = -1 Then
            Exit Sub
        End If
        CheckDatabaseConnection()
        LoadMonthCombo()

        ' Invariant culture yields English abbreviations such as "May", which the month handler
        ' upper-cases before FindMonth.
        If Val(Date.Now.ToString("dd", System.Globalization.CultureInfo.InvariantCulture)) <= 15 Then
            cboMonth.Text = Date.Now.AddMonths(-1).ToString("MMM", System.Globalization.CultureInfo.InvariantCulture)
        Else
            cboMonth.Text = Date.Now.ToString("MMM", System.Globalization.CultureInfo.InvariantCulture)
        End If
Err_Executed:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmEmployeeNotEligbleForABRY - cboFY_SelectedIndexChanged", True)
        Resume Err_Executed
    End Sub

    ''' <summary>
    ''' Lists every eligible employee ordered by the two-year date, without the period filter.
    ''' </summary>
    Private Sub btnShowAllEmployee_Click(sender As Object, e As EventArgs) Handles btnShowAllEmployee.Click
        Call LoadEmployeeList(True)
    End Sub

    ''' <summary>
    ''' Temporarily adds a title row above the column headers and hides the row header, saves the
    ''' sheet as HTML, then renames it to .xls. The title row and row-header visibility are restored
    ''' in the cleanup block on success and on error.
    ''' </summary>
    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        On Error GoTo Err_Handler
        Dim itmX As New SheetView
        Dim objSheet As New SheetView
        Me.Cursor = Cursors.WaitCursor
        Dim spr As FpSpread = sprEmployee
        Dim blnTitleAdded As Boolean = False
        Dim blnRowHeaderVisible As Boolean = True
        If spr Is Nothing Then Exit Sub

        ' Builds the default file name from the organisation's names. The middle name is appended
        ' only after a first name, and the last name only after a middle name; with no first name,
        ' strDeductorName keeps its earlier value.
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            strDeductorName = frmOrganisationIndex.txtFirstName.Text
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                strDeductorName = strDeductorName & " " & frmOrganisationIndex.txtMiddleName.Text
                If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                    strDeductorName = strDeductorName & " " & frmOrganisationIndex.txtLastName.Text
                End If
            End If
        End If

        Dim obf As SaveFileDialog = New SaveFileDialog

        obf.Filter = "Microsoft Excel Files (*.xls)|*.xls"
        obf.FilterIndex = 1
        obf.FileName = strDeductorName.Replace("(", "").Replace(")", "").Replace(".", " ") & "- EPF ABRY Employees Validity Details"
        If obf.ShowDialog() = DialogResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim str1 As String = obf.FileName
        If Trim(str1) <> "" Then
            str1 = My.Computer.FileSystem.GetName(str1)
            ' Keeps the text up to the first dot, so "Sales.Q1.xls" becomes "Sales", and the
            ' outputs are written as "Sales.html" and then "Sales.xls" in the chosen folder.
            str1 = Split(str1, ".")(0)
        End If

        blnRowHeaderVisible = spr.ActiveSheet.RowHeader.Visible
        ' A header row is inserted at index 0 and spans every column; blnTitleAdded records that
        ' it must be removed.
        spr.ActiveSheet.ColumnHeader.Rows.Add(0, 1)
        blnTitleAdded = True
        spr.ActiveSheet.ColumnHeader.Cells(0, 0).Text = "Employees for which ABRY is Applicable and EPF Govt. Contribution Period of 24 Months Completion Details"
        spr.ActiveSheet.ColumnHeader.Cells(0, 0).ColumnSpan = spr.ActiveSheet.ColumnCount
        spr.ActiveSheet.RowHeader.Visible = False

        spr.ActiveSheet.SaveHtml(My.Computer.FileSystem.GetParentPath(obf.FileName) & "\" & str1 & ".html")
        ' Rename cannot replace an existing file, so an earlier .xls of the same name is deleted
        ' first.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.GetParentPath(obf.FileName) & "\" & str1 & ".xls") Then
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.GetParentPath(obf.FileName) & "\" & str1 & ".xls")
        End If
        Rename(My.Computer.FileSystem.GetParentPath(obf.FileName) & "\" & str1 & ".html", My.Computer.FileSystem.GetParentPath(obf.FileName) & "\" & str1 & ".xls")
        MsgBox("Report Successfully exported on " & My.Computer.FileSystem.GetParentPath(obf.FileName) & "\" & str1 & ".xls", MsgBoxStyle.Information)
Err_Executed:
        ' Removes the inserted title row only if it was added, so an error before the insert
        ' leaves the grid's headers untouched.
        If blnTitleAdded Then
            blnTitleAdded = False
            spr.ActiveSheet.ColumnHeader.Rows.Remove(0, 1)
            spr.ActiveSheet.RowHeader.Visible = blnRowHeaderVisible
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        LogError(Err.Description, "frmEmployeeNotEligbleForABRY - btnExport_Click", True)
        Resume Err_Executed
    End Sub

    ''' <summary>
    ''' Maps three-letter uppercase month abbreviations to 1–12 and returns 0 for anything else.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            Case "APR"
                FindMonth = 4
            Case "MAY"
                FindMonth = 5
            Case "JUN"
                FindMonth = 6
            Case "JUL"
                FindMonth = 7
            Case "AUG"
                FindMonth = 8
            Case "SEP"
                FindMonth = 9
            Case "OCT"
                FindMonth = 10
            Case "NOV"
                FindMonth = 11
            Case "DEC"
                FindMonth = 12
            Case "JAN"
                FindMonth = 1
            Case "FEB"
                FindMonth = 2
            Case "MAR"
                FindMonth = 3
            Case Else
                FindMonth = 0
        End Select
    End Function

    ''' <summary>
    ''' Fills sprEmployee from EmployeeInfo joined to the PF details. ShowAllEmployee is an Object
    ''' and is converted to Boolean by the If.
    ''' </summary>
    Private Sub LoadEmployeeList(Optional ByVal ShowAllEmployee As Object = False)
        Try
            If ShowAllEmployee Then
                ' The derived table keeps PF rows whose PFApplicableDate is ten characters long,
                ' converts it with style 103 (dd/mm/yyyy), and adds two years to get
                ' ContributionExpAppDate. The B.PFApplicable=1 condition in the outer WHERE drops
                ' employees with no matching PF row. Null, empty, the masked placeholder and eight
                ' spaces all count as no leaving date.
                StrSql = "Select A.DeductorID,A.EmployeeId,A.EmpID,A.NameOnCheck,A.UAN,A.EligibleForABRY,A.LeavingDate," _
                    & " B.* from EmployeeInfo A Left Join (Select EmployeeID,DeductorAssesseeNo,PFApplicable,Convert(smalldatetime," _
                    & " PFApplicableDate,103) as PFAppDate, DATEADD(year,2,Convert(smalldatetime, PFApplicableDate,103))as ContributionExpAppDate " _
                    & " From [Employee PFVPF Details] Where PFApplicable = 1 And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And" _
                    & " LEN(PFApplicableDate)=10 ) B On A.EmployeeId = B.EmployeeID Where A.DeductorID=" & intDeductorId.ToString & " And A.EligibleForABRY=1" _
                    & " And B.PFApplicable=1 And (A.LeavingDate Is Null Or A.LeavingDate = '' Or  " _
                    & " A.LeavingDate = '  /  /    ' Or A.LeavingDate = '        ') " _
                    & " Order By B.ContributionExpAppDate"
            Else
                ' Same query without ordering, plus the period filter: an employee appears when
                ' lblPeriodTo, converted with style 103, is later than the two-year date. E.g. PF
                ' applicable on 15/06/2022 gives 15/06/2024, so the employee is shown for a period
                ' ending 25/06/2024 but not for one ending 31/05/2024.
                StrSql = "Select A.DeductorID,A.EmployeeId,A.EmpID,A.NameOnCheck,A.UAN,A.EligibleForABRY,A.LeavingDate," _
                        & " B.* from EmployeeInfo A Left Join (Select EmployeeID,DeductorAssesseeNo,PFApplicable,Convert(smalldatetime," _
                        & " PFApplicableDate,103) as PFAppDate, DATEADD(year,2,Convert(smalldatetime, PFApplicableDate,103))as ContributionExpAppDate " _
                        & " From [Employee PFVPF Details] Where PFApplicable = 1 And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And" _
                        & " LEN(PFApplicableDate)=10 ) B On A.EmployeeId = B.EmployeeID Where A.DeductorID=" & intDeductorId.ToString & " And A.EligibleForABRY=1" _
                        & " And B.PFApplicable=1 And  (A.LeavingDate Is Null Or A.LeavingDate = '' Or  " _
                        & " A.LeavingDate = '  /  /    ' Or A.LeavingDate = '        ')" _
                        & " And Convert (smalldatetime,@PeriodTo,103) >  B.ContributionExpAppDate "
            End If

            ' Clearing first means an empty result leaves an empty grid.
            sprEmployee_Sheet1.RowCount = 0

            Dim da As SqlDataAdapter = New SqlDataAdapter(StrSql, cnTpForms)
            ' The parameter is added in both cases; the show-all query does not reference it.
            da.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
            Dim dt As New DataTable
            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                ' Five blank rows are left after the data.
                sprEmployee_Sheet1.RowCount = dt.Rows.Count + 5

                Dim row As DataRow
                For i As Integer = 0 To dt.Rows.Count - 1
                    row = dt.Rows(i)
                    sprEmployee_Sheet1.Cells(i, 0).Text = row("EmpID").ToString
                    sprEmployee_Sheet1.Cells(i, 1).Text = row("NameOnCheck").ToString
                    sprEmployee_Sheet1.Cells(i, 2).Text = row("UAN").ToString
                    ' Accepts the column either as a number or as a bit, which converts to "True".
                    If row("EligibleForABRY").ToString = "1" Or row("EligibleForABRY").ToString = "True" Then
                        sprEmployee_Sheet1.Cells(i, 3).Text = "Yes"
                    Else
                        sprEmployee_Sheet1.Cells(i, 3).Text = "No"
                    End If

                    If IsDate(row("PFAppDate")) Then
                        sprEmployee_Sheet1.Cells(i, 5).Text = CDate(row("PFAppDate")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        sprEmployee_Sheet1.Cells(i, 5).Text = ""
                    End If

                    sprEmployee_Sheet1.Cells(i, 6).Text = CDate(row("ContributionExpAppDate")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                    ' Shows the month before the two-year date, e.g. 15/06/2024 gives "May-2024".
                    sprEmployee_Sheet1.Cells(i, 7).Text = CDate(row("ContributionExpAppDate")).AddMonths(-1).ToString("MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Next

            End If
        Catch ex As Exception
            ' Errors are logged with the stack trace; rows written before the failure stay in the
            ' grid.
            LogError(ex.StackTrace.ToString, "IsEmployeePresentForWhichABRYSchemeExpiredAsOnDate", True)
        End Try
    End Sub

End Class
