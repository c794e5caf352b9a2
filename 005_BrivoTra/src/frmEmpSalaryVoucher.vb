' Builds a monthly salary voucher in a spread sheet for one financial year and month, narrowed by
' branch, department, group and working-at filters. On load, each filter combo is filled with a
' leading "ALL" row. Choosing a financial year runs LoadMonthCombo, which reads the deductor's
' month cycle into the class fields and sets the month list, and then the previous calendar month
' is preselected. Every month or filter change goes through cboMonth_SelectedIndexChanged, which
' turns that cycle into from/to dates in the two masked boxes and then calls LoadEmpSalDetails.
' LoadEmpSalDetails reads mskDateTo and the combos and writes summed deductions, per-employee loan
' lines, advances, bank account lines and a grand total. The finished sheet can be exported or
' printed.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel

Public Class frmEmpSalaryVoucher

    Dim adBranchList As New SqlDataAdapter
    Dim adAllowanceSlab As New SqlDataAdapter
    Dim adAllowanceFormulae As New SqlDataAdapter
    Dim adTDSToDeduct As New SqlDataAdapter
    Dim adPTSlab As New SqlDataAdapter
    Dim adOvertimeRate As New SqlDataAdapter
    Dim adPayScale As New SqlDataAdapter
    Dim adAdvance As New SqlDataAdapter
    Dim adLoadInstallMent As New SqlDataAdapter
    Dim adArrears As New SqlDataAdapter

    ''' <summary>
    ''' Holds the "BranchList" table bound to cboBranch, including the ALL row inserted at index 0.
    ''' </summary>
    Dim BranchList As New DataSet
    Dim dsAllowanceSlab As New DataSet
    Dim dsAllowanceFormulae As New DataSet
    Dim dsTDSToDeduct As New DataSet
    Dim dsPTSLab As New DataSet
    Dim dsOvertimeRate As New DataSet
    Dim dsPayScale As New DataSet
    Dim dsAdvance As New DataSet
    Dim dsLoanInstallment As New DataSet
    Dim dsArrears As New DataSet
    Dim dsLeavesOpeningBalance As New DataSet
    Dim dsMonthlyTarget As New DataSet

    ''' <summary>
    ''' Financial year text captured from the organisation index form at load. The month handler
    ''' reads characters 0-3 and 5-8 as its two years, so it must be at least nine characters long,
    ''' and later changes to cboFinancialYear do not update it.
    ''' </summary>
    Dim strFY As String
    ''' <summary>
    ''' Month-cycle settings written by LoadMonthCombo and read by cboMonth_SelectedIndexChanged:
    ''' the day a cycle starts, the day it ends (or the literal "Month End" for calendar months) and
    ''' the week start day.
    ''' </summary>
    Dim strMonthStart, strMonthEnd, strWeekStartFrom As String
    ''' <summary>
    ''' Chooses the cycle's direction when it is not "Month End". A value of 1 starts the cycle in
    ''' the selected month and ends it in the next; any other value starts it in the previous month
    ''' and ends it in the selected one.
    ''' </summary>
    Dim MonthStartStatuas As Integer
    Dim intNoOfWeeks As Integer

    ''' <summary>
    ''' Opens the form as an MDI child of the main application form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm

    End Sub

    ''' <summary>
    ''' Order matters here. LoadBranchCombo must bind the combos before their indexes are set, and
    ''' assigning cboFinancialYear's index may run LoadMonthCombo and pick a month, which in turn
    ''' loads the sheet.
    ''' </summary>
    Private Sub frmEmpSalaryVoucher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' With the colour theme on, the panel and close button borrow background images from
        ' controls on the attendance register form.
        If TPFormMain.blnApplyColorTheme Then
            Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' Mirrors the year list and selection of the organisation index form.
        strFY = frmOrganisationIndex.cboFinancialYear.Text
        cboFinancialYear.Items.Clear()
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)

        LoadBranchCombo()

        Me.cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        ' Index 0 is the inserted ALL row, meaning no filter. Each assignment that changes an
        ' index reruns the month handler through the filter handlers below.
        Me.cboBranch.SelectedIndex = 0
        Me.cboClass.SelectedIndex = 0
        cboDepartment.SelectedIndex = 0
        cboWorkingAT.SelectedIndex = 0
        ' Falls back to the first month only if the year handler did not select one, for example
        ' when no year is selected.
        If cboMonth.SelectedIndex = -1 Then cboMonth.SelectedIndex = 0
        ' Sizes the sheet to the form, leaving room for the top panel.
        sprSalaryVoucher.Width = Me.Width - 70
        sprSalaryVoucher.Height = Me.Height - Panel1.Height - 50
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills the branch, department, group and working-at combos, each from a distinct list with an
    ''' ALL row inserted at position 0. Both index 0 and the text "ALL" therefore mean unfiltered to
    ''' LoadEmpSalDetails. An error is logged and leaves the combos after it unfilled.
    ''' </summary>
    Private Sub LoadBranchCombo()
        Dim dsDept As New DataSet
        Dim adDept As New SqlDataAdapter
        Dim adClass As New SqlDataAdapter
        Dim adWorkingAT As New SqlDataAdapter
        Dim drNewRow As DataRow
        Dim tblDept As New DataTable
        Dim tblClass As New DataTable
        Dim tblBranch As New DataTable
        Dim tblWorkingAT As New DataTable
        Try

            ' Lets pending window messages run before the blocking queries.
            Application.DoEvents()

            ' A data-bound ComboBox rejects changes to its Items collection, so the data source is
            ' detached before clearing.
            cboBranch.DataSource = Nothing
            cboBranch.Items.Clear()

            ' The office type on the organisation index form picks the branch table: 0 reads
            ' [Employee Branch Info], 1 reads [Deductor Sub Branch List], and anything else leaves
            ' only the ALL entry.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex

                Case 0

                    StrSql = "Select BranchName,State, Email From [Employee Branch Info] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    ' Users other than ADMIN (compared in upper case) see only the branches listed
                    ' for them in [UserBranchPermission]. The name goes in as @UserName,
                    ' upper-cased to match Upper(UserName).
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"

                Case 1

                    StrSql = "Select BranchName,State From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"

                Case Else
                    StrSql = ""

            End Select
            If StrSql <> "" Then
                adBranchList = New SqlDataAdapter(StrSql, cnTpForms)
                ' The parameter is added for every user; for ADMIN the SQL simply does not
                ' reference it.
                adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName) & "")
                adBranchList.Fill(BranchList, "BranchList")
                tblBranch = BranchList.Tables("BranchList")
                ' A row with only its first column set to ALL goes to the top, and the combo
                ' displays column 0, the branch name.
                drNewRow = tblBranch.NewRow
                drNewRow.Item(0) = "ALL"
                tblBranch.Rows.InsertAt(drNewRow, 0)

                cboBranch.DataSource = tblBranch
                cboBranch.DisplayMember = tblBranch.Columns(0).ColumnName
            Else
                ' With no branch table to read, the combo holds only ALL, so branch filtering
                ' never applies.
                cboBranch.Items.Add("ALL")
            End If
            cboDepartment.Items.Clear()
            cboClass.Items.Clear()
            ' Departments are keyed by the assessee number, while groups and working-at places
            ' below come from EmployeeInfo under intDeductorId. SQL Server ignores trailing spaces
            ' when comparing strings, so <> ' ' also drops empty names.
            StrSql = "Select Distinct Departmentname From [Employee Department Info]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Departmentname Is Not Null And Departmentname <> ' ' order By Departmentname"
            adDept = New SqlDataAdapter(StrSql, cnTpForms)
            adDept.Fill(dsDept, "DEPT")
            tblDept = dsDept.Tables("DEPT")
            drNewRow = tblDept.NewRow
            drNewRow.Item(0) = "ALL"
            tblDept.Rows.InsertAt(drNewRow, 0)

            cboDepartment.DataSource = tblDept
            cboDepartment.DisplayMember = tblDept.Columns(0).ColumnName
            StrSql = "Select Distinct [Group] From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " ANd [Group] Is Not Null And [Group] <> '' Order By [Group]"
            adClass = New SqlDataAdapter(StrSql, cnTpForms)
            ' Group and working-at lists go into the same dataset under their own table names, so
            ' each combo binds to a separate table.
            adClass.Fill(dsDept, "CLASS")
            tblClass = dsDept.Tables("CLASS")
            drNewRow = tblClass.NewRow
            drNewRow.Item(0) = "ALL"
            tblClass.Rows.InsertAt(drNewRow, 0)

            cboClass.DataSource = tblClass
            cboClass.DisplayMember = tblClass.Columns(0).ColumnName
            StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"
            adWorkingAT = New SqlDataAdapter(StrSql, cnTpForms)

            adWorkingAT.Fill(dsDept, "WORKINGAT")
            tblWorkingAT = dsDept.Tables("WORKINGAT")
            drNewRow = tblWorkingAT.NewRow
            drNewRow.Item(0) = "ALL"
            tblWorkingAT.Rows.InsertAt(drNewRow, 0)

            cboWorkingAT.DataSource = tblWorkingAT
            cboWorkingAT.DisplayMember = tblWorkingAT.Columns(0).ColumnName
        Catch ex As Exception
            Errors.LogError(ex.Message, "LoadBranchCombo", True)
        Finally
            ' Clears the shared SQL globals so a later caller does not pick up this query or
            ' command.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the deductor's month-cycle settings from the latest [Deductor FY Range Info] row whose
    ''' FinancialYear is not after the first four characters of the selected year. It stores them in
    ''' the class fields and sets intMonthRange and the month list from the row's StartingYear; the
    ''' defaults set first remain when no row is found.
    ''' </summary>
    Private Sub LoadMonthCombo()
        ' Month runs April to March and Month1 runs March to February. cboMonth indexes are
        ' positions in whichever list is loaded, and the date logic depends on that.
        Dim Month() As String = New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim Month1() As String = New String() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}
        Try
            cboMonth.ForeColor = System.Drawing.Color.BlueViolet
            cboMonth.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            ' Defaults: calendar months starting on day 01, cycle status 1, and weeks starting
            ' MON.
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatuas = 1
            strWeekStartFrom = "MON"

            ' FinancialYear is compared as text, so Max picks the most recent setting on or before
            ' the selected year instead of requiring an exact match.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And   FinancialYear<='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' )"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows Then
                If sqlReaderTPForms.Read Then
                    strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
                    strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT"))
                    ' A null MonthOF falls back to the From_Cureent_Month member of MonthStart.
                    MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                    strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms("WeekStartFrom")), "MON", sqlReaderTPForms("WeekStartFrom"))
                    If Not IsDBNull(sqlReaderTPForms("StartingYear")) Then
                        ' MAR loads Month1 with intMonthRange 1, and APR loads Month with
                        ' intMonthRange 2. Any other value sets intMonthRange to 1 but leaves the
                        ' month list as it was, and a null StartingYear changes neither.
                        Select Case sqlReaderTPForms("StartingYear")
                            Case "MAR"
                                intMonthRange = 1 '"MAR"
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(Month1)
                            Case "APR"
                                intMonthRange = 2 '"APR"
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(Month)
                            Case Else
                                intMonthRange = 1 '"MAR"
                        End Select
                    End If
                    sqlReaderTPForms.Close()
                End If
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "LoadMonthCombo", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the month cycle for the new year and preselects a month, which raises cboMonth's
    ''' handler and reloads the sheet.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If cboFinancialYear.SelectedIndex <> -1 Then
            LoadMonthCombo()
            ' Under these license types without the payroll module, only the first month is
            ' selected and today's date is ignored.
            If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.DEMO_EXPIRED) And Not blnPayRollModule Then
                cboMonth.SelectedIndex = 0
                Exit Sub
            Else
                ' Stores today's calendar month in the shared intMonth read below.
                intMonth = DateAndTime.Month(Today)
            End If
            ' With the April list (intMonthRange 2), the previous calendar month is selected.
            ' Today in June (6) gives index 1, MAY, and January gives 8, DEC. April and May both
            ' give 0, APR, since no earlier month is in the year.
            If intMonthRange = 2 Then
                Select Case intMonth
                    Case 1
                        cboMonth.SelectedIndex = 8
                    Case 2
                        cboMonth.SelectedIndex = 9
                    Case 3
                        cboMonth.SelectedIndex = 10
                    Case 4
                        cboMonth.SelectedIndex = 0
                    Case 5
                        cboMonth.SelectedIndex = 0
                    Case 6
                        cboMonth.SelectedIndex = 1
                    Case 7
                        cboMonth.SelectedIndex = 2
                    Case 8
                        cboMonth.SelectedIndex = 3
                    Case 9
                        cboMonth.SelectedIndex = 4
                    Case 10
                        cboMonth.SelectedIndex = 5
                    Case 11
                        cboMonth.SelectedIndex = 6
                    Case 12
                        cboMonth.SelectedIndex = 7
                    Case Else
                        cboMonth.SelectedIndex = 0
                End Select
            Else
                ' The same previous-month rule holds for the March list. May (5) gives index 1,
                ' APR, and February gives 10, JAN; March and April both give 0, MAR.
                Select Case DateAndTime.Month(Today)
                    Case 1
                        cboMonth.SelectedIndex = 9
                    Case 2
                        cboMonth.SelectedIndex = 10
                    Case 3
                        cboMonth.SelectedIndex = 0
                    Case 4
                        cboMonth.SelectedIndex = 0
                    Case 5
                        cboMonth.SelectedIndex = 1
                    Case 6
                        cboMonth.SelectedIndex = 2
                    Case 7
                        cboMonth.SelectedIndex = 3
                    Case 8
                        cboMonth.SelectedIndex = 4
                    Case 9
                        cboMonth.SelectedIndex = 5
                    Case 10
                        cboMonth.SelectedIndex = 6
                    Case 11
                        cboMonth.SelectedIndex = 7
                    Case 12
                        cboMonth.SelectedIndex = 8
                    Case Else
                        cboMonth.SelectedIndex = 0
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps an upper-case three-letter month name to its calendar number, 1 to 12. Any other text
    ''' gives 0, which makes DaysInMonth throw, so the month handler goes to its error label.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            Case "APR"
                Return 4
            Case "MAY"
                Return 5
            Case "JUN"
                Return 6
            Case "JUL"
                Return 7
            Case "AUG"
                Return 8
            Case "SEP"
                Return 9
            Case "OCT"
                Return 10
            Case "NOV"
                Return 11
            Case "DEC"
                Return 12
            Case "JAN"
                Return 1
            Case "FEB"
                Return 2
            Case "MAR"
                Return 3
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Works out the pay period for the selected month, shows it in mskDateFrom and mskDateTo, and
    ''' reloads the sheet; the four filter combos also call this handler. Any runtime error jumps to
    ''' L1, is logged, and resumes at L0, which restores the cursor.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim sqlCmdTPForms As New SqlClient.SqlCommand
        Dim sqlReaderTPForms As SqlDataReader
        Dim strMonthStartFrom As String
        Dim strMonthEndAt As String
        Dim bytMonthOf As Byte
        Dim intMonth As Integer
        Dim strFrom As String
        Dim strTo As String
        Dim intYear As Integer

        ' Exits when no month is selected, as happens while the filter combos are bound before the
        ' month list is filled.
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then Exit Sub

        ' This local intMonth shadows the shared field set by the year handler.
        intMonth = FindMonth(UCase(cboMonth.Text))

        ' Months in the second calendar year of the financial year take the last four characters
        ' of the year text, and all others take the first four. In the April list these are
        ' indexes 9 to 11 (JAN to MAR); in the March list they are 10 and 11 (JAN, FEB).
        If intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then
                ' Calendar months run from day 01 to the month's last day, for example 01/06 to
                ' 30/06. IIf pads single-digit months to two digits.
                If strMonthEnd = "Month End" Then
                    strFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    intYear = DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), intMonth)
                    strTo = intYear.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    ' Status 1 cycles run from strMonthStart of the chosen month to strMonthEnd of
                    ' the next. For example, start 26, end 25 and FEB give 26/02 to 25/03, both in
                    ' the second year.
                    If MonthStartStatuas = 1 Then
                        strFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        strTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        ' Otherwise the cycle starts in the previous month, which for JAN is month
                        ' 12 of the first year.
                        If intMonth = 1 Then
                            strFrom = strMonthStart & "/" & "12/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        strTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    strFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    intYear = DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), intMonth)
                    strTo = intYear.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        ' December is followed by January, which lies in the second year.
                        If intMonth = 12 Then
                            strTo = strMonthEnd & "/" & "01/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' APR is the first entry in this list, so its previous month, MAR, is
                        ' written explicitly with the first year.
                        If intMonth = 4 Then
                            strFrom = strMonthStart & "/" & "03/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        strTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        Else
            If cboMonth.SelectedIndex > 9 Then
                If strMonthEnd = "Month End" Then
                    strFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    intYear = DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), intMonth)
                    strTo = intYear.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        ' In the March list, FEB is followed by month 03 of the second year.
                        If intMonth = 2 Then
                            strTo = strMonthEnd & "/" & "03/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strTo = strMonthEnd
                            strTo = strTo & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 1 Then
                            strFrom = strMonthStart & "/" & "12/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        strTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    strFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    intYear = DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), intMonth)
                    strTo = intYear.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        If intMonth = 12 Then
                            strTo = strMonthEnd & "/" & "01/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' MAR, index 0 of this list, starts from month 02 of the first year.
                        If intMonth = 3 Then
                            strFrom = strMonthStart & "/" & "02/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        strTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        End If
        StrSql = ""
        ' Re-reads the cycle row, here keyed on strFY captured at load, and builds
        ' strMonthStartFrom and strMonthEndAt from the combo index treated as a month position. A
        ' null MonthEndAT, or the value "Month End", is replaced by a day count from DaysInMonth.
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear <= '" & strFY.Substring(0, 4) & "')"

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)

        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        If sqlReaderTPForms.Read Then
            strMonthStartFrom = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
            If cboMonth.SelectedIndex = 1 Then
                strMonthEndAt = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), CStr(System.DateTime.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)), sqlReaderTPForms("MonthEndAT"))
            Else
                strMonthEndAt = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), CStr(System.DateTime.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)), sqlReaderTPForms("MonthEndAT"))
            End If

            bytMonthOf = IIf(IsDBNull(sqlReaderTPForms("MonthOf")), 1, sqlReaderTPForms("MonthOf"))
        Else
            strMonthStartFrom = "01"
            strMonthEndAt = "Month End"
            bytMonthOf = 1
        End If
        If strMonthEndAt = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strMonthEndAt = System.DateTime.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)
            Else
                strMonthEndAt = System.DateTime.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)
            End If

        End If
        sqlReaderTPForms.Close()

        Select Case cboMonth.SelectedIndex
            Case 0
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & "12/" & strFY.Substring(0, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            Case 1, 2
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(5, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            Case 3
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & Val(strFY.Substring(0, 4))
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
            Case Else
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(0, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    strMonthEndAt = strMonthEndAt & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
        End Select

        ' Only strings that parse as dates reach the masked boxes, reformatted as dd/MM/yyyy;
        ' otherwise the boxes keep their previous values. mskDateTo must be set before the load
        ' below, which passes it as @DateTo.
        If IsDate(strFrom) Then
            mskDateFrom.Text = CDate(strFrom).ToString("dd/MM/yyyy")
        End If
        If IsDate(strTo) Then
            mskDateTo.Text = CDate(strTo).ToString("dd/MM/yyyy")
        End If


        If cboMonth.SelectedIndex = -1 Then Exit Sub
        LoadEmpSalDetails()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmAttendanceRegister - cboMonth_SelectedIndexChanged", True)
        Resume L0

    End Sub


    ''' <summary>
    ''' Fills the voucher sheet for the selected month and filters. The layout is summed deductions
    ''' in rows 1 to 5, then one loan line per employee-loan row from row 7, then festival and staff
    ''' advances, a bank account block with each employee's payable salary, and a grand total. The
    ''' later blocks are placed relative to the number of loan lines.
    ''' </summary>
    Private Sub LoadEmpSalDetails()
        Dim introw As Integer
        Dim intIndex As Integer

        ' Resets the sheet by clearing everything from row 7 down, replacing rows 9 to 12 with
        ' fresh rows, then allowing 1000 rows. Rows above 7 are not cleared; their figures are
        ' overwritten below.
        sprSalaryVoucher_Sheet1.RowCount = 14
        sprSalaryVoucher_Sheet1.ClearRange(7, 0, sprSalaryVoucher_Sheet1.RowCount, sprSalaryVoucher_Sheet1.ColumnCount, True)
        sprSalaryVoucher_Sheet1.RemoveRows(9, 4)
        sprSalaryVoucher_Sheet1.AddRows(9, 4)
        sprSalaryVoucher_Sheet1.RowCount = 1000

        Dim adSalSheet As New SqlClient.SqlDataAdapter()
        Dim tblSalSheet As New DataTable
        Dim drSalSheet As DataRow = Nothing
        Dim adEmp As New SqlClient.SqlDataAdapter()
        Dim tblEmp As New DataTable
        Dim dsEmp As New DataSet
        Dim drEmp As DataRow
        Dim SelQuery As String
        Dim intAssesseeNo As Integer = 0
        Dim adSheet As New SqlClient.SqlDataAdapter()
        Dim dtsheet As New DataTable
        Dim drsheet As DataRow = Nothing
        Dim strColCentreLedger As String = String.Empty
        Dim curTotalAdv As Double = 0
        Dim curTotalFAdv As Double = 0
        Dim curTotalGross As Double = 0
        Dim curTotalSal As Double = 0
        Dim adempLA As New SqlClient.SqlDataAdapter()
        Dim tblempLA As New DataTable
        Dim drempLA As DataRow = Nothing
        Dim strempLA As String = String.Empty

        SelQuery = ""
        ' Employee subquery for the summary query. Each non-ALL filter adds a parameterised
        ' condition, and all four parameters are supplied regardless, so a parameter the SQL does
        ' not mention is simply unused.
        Dim strEmpID As String = "EmployeeID IN(Select EmployeeID From EmployeeInfo Where DeductorId =" & intDeductorId.ToString
        If cboDepartment.Text <> "ALL" Then
            strEmpID &= " And Department  =@Department "
        End If
        If cboBranch.Text <> "ALL" Then
            strEmpID &= " And Branch=@Branch"
        End If
        If cboWorkingAT.Text <> "ALL" Then
            strEmpID &= " And WorkingAT=@WorkingAT"
        End If
        If cboClass.Text <> "ALL" Then
            strEmpID &= " And [Group]=@Group"
        End If
        strEmpID &= ")"

        ' Sums one month's salary rows for the filtered employees. Being aggregates with no GROUP
        ' BY, it returns exactly one row, whose sums are NULL when nothing matches; those become
        ' 0.00 below.
        StrSql = "select Sum(Advance) as Adv,Sum(IsNull(GrossSalary,0) + IsNull(Overtime,0)) as GrssSalary,Sum(PT) as PT  " &
            ",Sum([Life Insurance Premia]) as LIC,sum(LoanInstallment) as Loan ,Sum(TDS) as TDS," &
            " Sum(PF) as EBF,Sum([Staff Benefit Fund]) as SBF,Sum([Festival Advance]) as FestValAdv " &
            "from [Monthly Salary Details] where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString _
            & " AND FY = '" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) _
            & "' And Upper(SalMonth)='" & UCase(cboMonth.Text) _
            & "' And " & strEmpID

        Dim adSalList As New SqlDataAdapter(StrSql, cnTpForms)
        adSalList.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
        adSalList.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
        adSalList.SelectCommand.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
        adSalList.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)

        tblSalSheet.Clear()
        adSalList.Fill(tblSalSheet)

        ' Runs once, for the single summary row. Gross (salary plus overtime) goes in column 3,
        ' and the deductions go in column 4 of rows 2 to 5.
        For intIndex = 0 To tblSalSheet.Rows.Count - 1
            If intIndex >= sprSalaryVoucher_Sheet1.RowCount - 1 Then
                sprSalaryVoucher_Sheet1.RowCount = sprSalaryVoucher_Sheet1.RowCount + 1
            End If
            drSalSheet = tblSalSheet.Rows(intIndex)

            sprSalaryVoucher_Sheet1.Cells(1, 3).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("GrssSalary")), 0, drSalSheet("GrssSalary"))))
            sprSalaryVoucher_Sheet1.Cells(2, 4).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("PT")), 0, drSalSheet("PT"))))
            sprSalaryVoucher_Sheet1.Cells(3, 4).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("LIC")), 0, drSalSheet("LIC"))))
            sprSalaryVoucher_Sheet1.Cells(4, 4).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("TDS")), 0, drSalSheet("TDS"))))
            sprSalaryVoucher_Sheet1.Cells(5, 4).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("SBF")), 0, drSalSheet("SBF"))))
            ' The two advance totals are kept for the rows written after the loan lines.
            curTotalAdv = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("Adv")), 0, drSalSheet("Adv"))))
            curTotalFAdv = String.Format("{0:f2}", CDec(IIf(IsDBNull(drSalSheet("FestValAdv")), 0, drSalSheet("FestValAdv"))))
        Next
        Dim strCaption As String
        strCaption = String.Concat(cboMonth.Text, "-", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        ' Filters for the employee query, added only when a combo is past its ALL row at index 0.
        Dim whereCalusefornow As String = ""
        If cboBranch.SelectedIndex > 0 Then
            whereCalusefornow &= vbCrLf & " AND A.[Branch] = @Branch"
        End If
        If cboClass.SelectedIndex > 0 Then
            whereCalusefornow &= vbCrLf & " AND A.[Group] = @Group"
        End If
        If cboDepartment.SelectedIndex > 0 Then
            whereCalusefornow &= vbCrLf & " AND A.[Department] = @Department"
        End If
        If cboWorkingAT.SelectedIndex > 0 Then
            whereCalusefornow &= vbCrLf & " AND A.[WorkingAt] = @WorkingAT"
        End If

        ' Takes each employee of the deductor who joined by @DateTo and has no leaving date, joins
        ' them with that month's salary row, then with loan basic and installment details.
        ' Employees without a salary row drop out because the WHERE tests EmployeeInfo columns. A
        ' loan matches only when its InstallmentDues equals the salary row's LoanInstallmentMonth;
        ' several matches give several rows, and none gives one row with null loan columns.
        SelQuery = "select P.*,Q.* from ( select A.EmployeeId,A.AssesseeNo,(IsNull(A.FirstName,'') + ' '+ IsNull(A.MiddleName,'') + ' ' + IsNull(A.LastName,'')) as FullName,A.Branch,A.[Group],A.Department,A.WorkingAt,A.JoinDate,B.* from [EmployeeInfo] as A " _
            & "Right Join  " _
            & "(Select EmployeeID as EmpId,SalaryPayable,GrossSalary,LoanInstallment,LoanInstallmentMonth From [Monthly Salary Details] " _
            & "Where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' AND FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And Upper(SalMonth)='" & UCase(cboMonth.Text) _
            & "') as B " _
            & " on A.EmployeeId = B.EmpId" _
            & " where A.DeductorId ='" & intDeductorId.ToString _
            & "' And Convert(Datetime,A.JoinDate,103) <= Convert(datetime,@DateTo,103)" _
            & " And ( A.LeavingDate IS NULL Or A.LeavingDate = '' Or A.LeavingDate = '  /  /    ')" _
            & whereCalusefornow _
            & ") P " _
            & "Left Join ( select C.*, D.* from ( (select EmployeeId,LoanAccountNo,LoanDate,LoanName from [Employee Loan Basic Details] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString _
            & "')C " _
            & "Left Join (select EmployeeId as EmpIDD,PrincipleSum,LoanID,InstallmentDues,LDate From [Employee Loan Intstallment details] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString _
            & "') As D on C.EmployeeId = D.EmpIDD And C.LoanName = D.LoanID  And C.LoanDate = D.LDate ) ) Q on P.EmployeeId = Q.EmployeeId AND P.LoanInstallmentMonth = Q.InstallmentDues "
        ' Sorting by length first keeps numeric ids in number order, for example 9 before 10
        ' before 100.
        SelQuery &= vbCrLf & "order by LEN(P.EmployeeId),P.EmployeeId"

        Dim adEmpList As New SqlDataAdapter(SelQuery, cnTpForms)
        ' JoinDate and @DateTo are both converted with style 103 (day/month/year), matching the
        ' dd/MM/yyyy text in mskDateTo.
        adEmpList.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
        tblEmp.Clear()
        adEmpList.Fill(dsEmp, "EmpSalVou")
        tblEmp = dsEmp.Tables(0)

        ' Writes one line per result row from row 7: name, loan account number (0 when none) and
        ' loan principal.
        For intIndex = 0 To tblEmp.Rows.Count - 1
            If intIndex >= sprSalaryVoucher_Sheet1.RowCount - 1 Then
                sprSalaryVoucher_Sheet1.RowCount = sprSalaryVoucher_Sheet1.RowCount + 1
            End If
            drEmp = tblEmp.Rows(intIndex)

            sprSalaryVoucher_Sheet1.Cells(7 + intIndex, 1).Text = IIf(IsDBNull(drEmp("FullName")), "", drEmp("FullName"))
            sprSalaryVoucher_Sheet1.Cells(7 + intIndex, 2).Text = IIf(IsDBNull(drEmp("LoanAccountNo")), 0, drEmp("LoanAccountNo"))
            sprSalaryVoucher_Sheet1.Cells(7 + intIndex, 4).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(drEmp("PrincipleSum")), 0, drEmp("PrincipleSum"))))


            intAssesseeNo = IIf(IsDBNull(drEmp("AssesseeNo")), 0, drEmp("AssesseeNo"))
            introw = intIndex

        Next intIndex
        ' introw holds the last index written. With n loan lines, the last sits at row n + 6, row
        ' n + 7 stays blank, and the next block starts at n + 8; with no rows it starts at row 9.
        introw = introw + 9

        sprSalaryVoucher_Sheet1.Cells(introw, 1).Text = "Staff Festival Advance"
        sprSalaryVoucher_Sheet1.Cells(introw, 1).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

        sprSalaryVoucher_Sheet1.Cells(introw, 4).Text = curTotalFAdv
        introw = introw + 1

        sprSalaryVoucher_Sheet1.Cells(introw, 1).Text = "Staff Advance"
        sprSalaryVoucher_Sheet1.Cells(introw, 1).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        sprSalaryVoucher_Sheet1.Cells(introw, 4).Text = curTotalAdv
        introw = introw + 1
        sprSalaryVoucher_Sheet1.Cells(introw, 1).Text = "Staff SB A/c's"
        sprSalaryVoucher_Sheet1.Cells(introw, 2).Text = "A/c No."
        sprSalaryVoucher_Sheet1.Cells(introw, 1).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        sprSalaryVoucher_Sheet1.Cells(introw, 2).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

        introw = introw + 1
        ' DefaultView.ToTable with distinct set to True keeps one row per name, payable salary and
        ' assessee number, so an employee repeated by several loans is listed once here.
        Dim strface() As String = {"FullName", "SalaryPayable", "AssesseeNo"}
        tblEmp = dsEmp.Tables(0).DefaultView.ToTable(True, strface)
        For intIndex = 0 To tblEmp.Rows.Count - 1
            Dim intBankAssesseeNo As Integer
            Dim strqry As String
            Dim adbankdetails As SqlClient.SqlDataAdapter
            ' Grows the sheet by a row when this block reaches its end.
            If introw >= sprSalaryVoucher_Sheet1.RowCount Then
                sprSalaryVoucher_Sheet1.RowCount = sprSalaryVoucher_Sheet1.RowCount + 1
            End If
            drEmp = tblEmp.Rows(intIndex)
            sprSalaryVoucher_Sheet1.Cells(introw, 0).Text = intIndex + 1
            sprSalaryVoucher_Sheet1.Cells(introw, 1).Text = IIf(IsDBNull(drEmp("FullName")), "", drEmp("FullName"))
            sprSalaryVoucher_Sheet1.Cells(introw, 4).Text = IIf(IsDBNull(drEmp("SalaryPayable")), 0, drEmp("SalaryPayable"))
            intBankAssesseeNo = 0
            intBankAssesseeNo = IIf(IsDBNull(drEmp("AssesseeNo")), 0, drEmp("AssesseeNo"))
            strqry = ""
            ' The account number comes from the first DeductorBankDetails row for the employee's
            ' AssesseeNo. 0 is written when there is no row or the value is null, and one query
            ' runs per employee.
            strqry = "Select * from DeductorBankDetails where AssesseeNo = " & intBankAssesseeNo.ToString & ""
            adbankdetails = New SqlDataAdapter(strqry, cnTpForms)
            tblempLA.Clear()
            adbankdetails.Fill(tblempLA)
            If tblempLA.Rows.Count > 0 Then
                drempLA = tblempLA.Rows(0)
                sprSalaryVoucher_Sheet1.Cells(introw, 2).Text = IIf(IsDBNull(drempLA("AccountNo")), 0, drempLA("AccountNo"))
            Else
                sprSalaryVoucher_Sheet1.Cells(introw, 2).Text = "0"
            End If
            introw = introw + 1
        Next
        ' Sums column 4 from row 2 and column 3 from row 1 over NonEmptyRowCount rows. Column 3
        ' holds only the gross figure, while column 4 collects deductions, loan principals,
        ' advances and payable salaries. Val stops at the first non-numeric character, so amounts
        ' are written with f2 and no group separators; Val("1,234.00") would read 1.
        curTotalSal = 0
        For intIndex = 0 To sprSalaryVoucher_Sheet1.NonEmptyRowCount - 1
            curTotalSal = curTotalSal + Val(sprSalaryVoucher_Sheet1.Cells(intIndex + 2, 4).Text)
            curTotalGross = curTotalGross + Val(sprSalaryVoucher_Sheet1.Cells(intIndex + 1, 3).Text)
        Next
        ' The grand total row follows the last bank line.
        sprSalaryVoucher_Sheet1.Cells(introw, 1).Text = "Grand Total"
        sprSalaryVoucher_Sheet1.Cells(introw, 1).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        sprSalaryVoucher_Sheet1.Cells(introw, 3).Text = curTotalGross
        sprSalaryVoucher_Sheet1.Cells(introw, 3).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        sprSalaryVoucher_Sheet1.Cells(introw, 4).Text = curTotalSal
        sprSalaryVoucher_Sheet1.Cells(introw, 4).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ' Exports the whole spread through the shared ExportoExcel routine.
        ExportoExcel(sprSalaryVoucher)
    End Sub

    ''' <summary>
    ''' Each filter change reloads by rerunning the month handler, which exits early until a month
    ''' is selected.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Read-only users without admin level are refused before anything is printed.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim strTitles As String
        Dim strActiveControl As String
        '---------- Making Administrator Level
        If blnReadOnly And Not blnAdminLevel Then
            MsgBox("You are not authorised user. Contact your Administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Prints only while the sheet itself has focus; with any other active control, the menu
        ' item does nothing.
        strActiveControl = Me.ActiveControl.Name
        Select Case strActiveControl
            Case "sprSalaryVoucher"
                ' The title names the month and the first four characters of the year, followed by
                ' today's date, and the generated-on text goes to PrintSpreadSheet as a separate
                ' argument.
                strTitles = "/fz""14""/fb1/cSALARY VOUCHER DETAILS FOR THE MONTH OF " & Me.cboMonth.Text & " " & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4) & "/n/fz""9""Date:" & Date.Now.ToString("dd/MM/yyyy")
                PrintSpreadSheet(Me.sprSalaryVoucher, strTitles, "Generated On :" & Date.Now)
        End Select
    End Sub

End Class
