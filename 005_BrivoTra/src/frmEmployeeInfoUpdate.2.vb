' Runs the employee information update form. On load it makes sure a PF details column exists and
' fills the branch, department, class and working-location filter combos from the database. It
' then selects the financial year and month and loads the employee grid. Choosing a financial year
' reloads the month list from the deductor's FY range settings and preselects a month from today's
' date. The methods share the class-level StrSql, sqlCmdTPForms, sqlReaderTPForms and cnTpForms,
' so each one rebuilds those objects before use and clears them in its cleanup label.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the nullable FixPFTo15000 bit column on every form load. Once the column exists, SQL
    ''' Server rejects the repeated ALTER, and the error is swallowed below, so running it again is
    ''' harmless.
    ''' </summary>
    Private Sub AddFieldToPFTable()

        ' Any failure, including the duplicate-column error or a closed connection, is ignored and
        ' the sub simply returns.
        On Error Resume Next


        StrSql = "Alter Table [Employee PFVPF Details] Add FixPFTo15000 bit null"

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' The order matters here: the combo sources must be bound before their SelectedIndex is set,
    ''' and blnFormLoad stays True while the defaults are applied, until just before
    ''' LoadEmployeeDetails runs.
    ''' </summary>
    Private Sub frmEmployeeInfoUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Cursor = Cursors.WaitCursor

        ' The schema change runs before anything on this form reads the PF table.
        AddFieldToPFTable()

        blnFormLoad = True

        If blnApplyColorTheme Then
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSaveEmpDet.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClosee.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        strFY = frmOrganisationIndex.cboFinancialYear.Text

        cboFinancialYear.Items.Clear()
        ' The year items must be present before the SelectedIndex assignment below, which raises
        ' cboFinancialYear_SelectedIndexChanged and so fills and selects cboMonth.
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
        LoadBranchCombo()

        cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        ' Index 0 is the "ALL" row that LoadBranchCombo inserts at the top of each bound table.
        cboBranch.SelectedIndex = 0
        cboClass.SelectedIndex = 0
        cboDepartment.SelectedIndex = 0
        cboWorkingAT.SelectedIndex = 0
        cboFilterby.SelectedIndex = 0
        ' This covers the case where no year got selected (index -1), so the change handler
        ' returned without choosing a month.
        If cboMonth.SelectedIndex = -1 Then cboMonth.SelectedIndex = 0

        ' The grid is sized from the form: 50 pixels narrower than the form, and as tall as the
        ' form minus Panel1 and a 20-pixel margin.
        sprEmployeeInfo.Width = Me.Width - 50
        sprEmployeeInfo.Height = Me.Height - Panel1.Height - 20

        blnFormLoad = False
        LoadEmployeeDetails()
        Me.Cursor = Cursors.Default
        ' FeatureID values are matched against EncryptString of the feature constant. Grid column
        ' 54 is made visible only when at least one matching feature row exists, and column 55 is
        ' handled the same way below.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(FORMS.CUSTOMIZED_PF_RULE_AT_EMPLOYEE_MASTER) & "'").Length > 0 Then
            sprEmployeeInfo_Sheet1.Columns(54).Visible = True
        End If
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(FORMS.CUSTOMIZED_PT_RULE_AT_EMPLOYEE_MASTER) & "'").Length > 0 Then
            sprEmployeeInfo_Sheet1.Columns(55).Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Binds each filter combo to a DataTable whose first row is a synthetic "ALL" entry, with the
    ''' real distinct values after it in sorted order.
    ''' </summary>
    Private Sub LoadBranchCombo()

        On Error GoTo Err_Handler1

        Dim adLoadDeptName As New SqlClient.SqlDataAdapter
        Dim adLoadClassName As New SqlClient.SqlDataAdapter
        Dim adLoadWorkingName As New SqlClient.SqlDataAdapter

        Dim dsFilterList As New DataSet
        Dim LoadDeptName As New DataTable
        Dim LoadClassName As New DataTable
        Dim BranchListInfo As New DataTable
        Dim LoadWorkingATName As New DataTable
        Dim i As DataRow

        Application.DoEvents()
        cboBranch.DataSource = Nothing
        cboBranch.Items.Clear()

        ' The office type picks the branch source: index 0 reads Employee Branch Info and index 1
        ' reads Deductor Sub Branch List. Any other index skips the query and offers only "ALL".
        Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
            Case 0
                StrSql = "Select BranchName,State, Email From [Employee Branch Info] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                ' Users other than ADMIN see only the branches listed for them in
                ' UserBranchPermission. Both sides are upper-cased, so the user name matches
                ' regardless of case.
                If UCase(strLoginUserName) <> "ADMIN" Then
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] " & _
                                        "Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            Case 1
                StrSql = "Select BranchName,State From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                If UCase(strLoginUserName) <> "ADMIN" Then
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] " & _
                                        "Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            Case Else
                StrSql = ""
        End Select

        If StrSql <> "" Then
            adBranchList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            ' Rows go into the class-level BranchList DataSet under the table name "BranchList",
            ' and that table then becomes the combo's source.
            adBranchList.Fill(BranchList, "BranchList")
            BranchListInfo.Clear()
            BranchListInfo = BranchList.Tables("BranchList")
            ' Only column 0 of the new row is set, so for the "ALL" entry State and Email stay
            ' null.
            i = BranchListInfo.NewRow()
            i(0) = "ALL"
            BranchListInfo.Rows.InsertAt(i, 0)
            cboBranch.DataSource = BranchListInfo
            cboBranch.DisplayMember = BranchListInfo.Columns(0).ColumnName
        Else
            cboBranch.Items.Add("ALL")
        End If

        ' SQL Server ignores trailing spaces in comparisons, so <> ' ' also excludes empty
        ' department names.
        StrSql = "Select Distinct Departmentname From [Employee Department Info]  " & _
                    "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Departmentname Is Not Null And Departmentname <> ' ' order By Departmentname"

        adLoadDeptName = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adLoadDeptName.Fill(dsFilterList, "DEPT")

        LoadDeptName.Clear()
        LoadDeptName = dsFilterList.Tables("DEPT")
        i = LoadDeptName.NewRow()
        i(0) = "ALL"
        LoadDeptName.Rows.InsertAt(i, 0)
        cboDepartment.DataSource = LoadDeptName
        cboDepartment.DisplayMember = LoadDeptName.Columns(0).ColumnName

        ' Classes and working locations are taken from EmployeeInfo by DeductorId, while branches
        ' and departments are keyed by DeductorAssesseeNo.
        StrSql = "Select Distinct [Group] From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " ANd [Group] Is Not Null And [Group] <> '' Order By [Group]"

        adLoadClassName = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' All three lookups fill the same local DataSet under different table names (DEPT, CLASS,
        ' WORKINGAT), so each combo gets its own table.
        adLoadClassName.Fill(dsFilterList, "CLASS")

        LoadClassName.Clear()
        LoadClassName = dsFilterList.Tables("CLASS")
        i = LoadClassName.NewRow()
        i(0) = "ALL"
        LoadClassName.Rows.InsertAt(i, 0)
        cboClass.DataSource = LoadClassName
        cboClass.DisplayMember = LoadClassName.Columns(0).ColumnName

        StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & _
                    " And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"

        adLoadWorkingName = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adLoadWorkingName.Fill(dsFilterList, "WORKINGAT")

        LoadWorkingATName.Clear()
        LoadWorkingATName = dsFilterList.Tables("WORKINGAT")
        i = LoadWorkingATName.NewRow()
        i(0) = "ALL"
        LoadWorkingATName.Rows.InsertAt(i, 0)

        cboWorkingAT.DataSource = LoadWorkingATName
        cboWorkingAT.DisplayMember = LoadWorkingATName.Columns(0).ColumnName

' This cleanup is reached both by normal fall-through and through Resume after an error. It
' releases the shared SQL string and command, and closes the shared reader if one is still open.
Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing

        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()

        Exit Sub

' The error is logged and then execution resumes at the cleanup, so the form keeps loading with
' whatever combos were already bound.
Err_Handler1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - LoadBranchCombo", True)
        Resume Err_Handler
    End Sub

    ''' <summary>
    ''' Fills cboMonth for the selected financial year and sets the shared month-boundary settings
    ''' that other payroll code reads.
    ''' </summary>
    Private Sub LoadMonthCombo()

        On Error GoTo Err_Handler1

        ' There are two orderings: the first starts at April and the second starts at March. Each
        ' has 12 entries, so combo indexes 0 to 11 map to one fiscal month each.
        Dim strCalenderYear1() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim strCalenderYear2() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

        cboMonth.ForeColor = Color.BlueViolet
        cboMonth.Font = New Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Defaults apply when no range row exists or a column is NULL; the year starts in April.
        intMonthRange = 2
        cboMonth.Items.Clear()
        cboMonth.Items.AddRange(strCalenderYear1)
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatuas = MonthStart.From_Cureent_Month
        strWeekStartFrom = "MON"
        ' This takes the range row of the latest FinancialYear that is not after the selected one,
        ' so settings carry forward. For example, selecting "2023-24" passes "2023", and if rows
        ' exist for 2020 and 2022, the 2022 row is used.
        StrSql = "Select * From [Deductor FY Range Info] " _
                    & "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                    & " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] " _
                    & "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And   " _
                    & "FinancialYear<=@FinancialYear )"

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        ' Only the first returned row is read. If no row comes back, every default set above stays
        ' in place.
        If sqlReaderTPForms.HasRows Then
            If sqlReaderTPForms.Read() = True Then

                strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
                strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT"))
                MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms("WeekStartFrom")), "MON", sqlReaderTPForms("WeekStartFrom"))

                If IsDBNull(sqlReaderTPForms("StartingYear")) = False Then

                    ' With NULL StartingYear, intMonthRange and the month list keep the April
                    ' default. An unknown value sets intMonthRange to 1 but does not refill the list.
                    Select Case sqlReaderTPForms("StartingYear")
                        Case "MAR"
                            intMonthRange = 1
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strCalenderYear2)
                        Case "APR"
                            intMonthRange = 2
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strCalenderYear1)
                        Case Else
                            intMonthRange = 1
                    End Select
                End If
                ' The reader is closed here and is checked again in the cleanup. Closing a closed
                ' SqlDataReader has no effect.
                sqlReaderTPForms.Close()
            End If
        End If

Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Exit Sub

Err_Handler1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - LoadMonthCombo", True)
        Resume Err_Handler
    End Sub

    ''' <summary>
    ''' An index of -1 occurs while the items are cleared or before any year is chosen, and in that
    ''' case nothing is reloaded.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged

        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        LoadMonthCombo()

        ' In the listed license types without the payroll module, the month is always the first in
        ' the list. Otherwise it defaults from today's date.
        If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.DEMO_EXPIRED) And blnPayRollModule = False Then
            cboMonth.SelectedIndex = 0
        Else
            intMonth = Month(Today)

            ' For the April-first list, the selection is the month before today. July (7) selects
            ' index 2, which is JUN. April and May both select index 0 (APR), because no earlier
            ' month exists in that year.
            If intMonthRange = Calendar_Year.Starting_with_April Then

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
                ' For the March-first list, the same previous-month rule is shifted by one.
                ' January selects index 9 (DEC), and March and April both select index 0 (MAR).
                Select Case Month(Today)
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
    ''' Turns a three-letter month abbreviation into a calendar month number regardless of fiscal
    ''' order, so "JAN" gives 1. The match is case-sensitive: "jan", an empty string or any other
    ''' text returns 0.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer
        Dim intMonthNo As Integer

        Select Case strMonth
            Case "APR"
                intMonthNo = 4
            Case "MAY"
                intMonthNo = 5
            Case "JUN"
                intMonthNo = 6
            Case "JUL"
                intMonthNo = 7
            Case "AUG"
                intMonthNo = 8
            Case "SEP"
                intMonthNo = 9
            Case "OCT"
                intMonthNo = 10
            Case "NOV"
                intMonthNo = 11
            Case "DEC"
                intMonthNo = 12
            Case "JAN"
                intMonthNo = 1
            Case "FEB"
                intMonthNo = 2
            Case "MAR"
                intMonthNo = 3
            Case Else
                intMonthNo = 0
        End Select

        Return intMonthNo
    End Function


End Class
