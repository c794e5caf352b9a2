' Fills the filter combo boxes of a wages register form and picks a default month when a financial
' year is chosen. LoadBranchCombo queries branches, departments, groups and work locations, and
' binds each result to a combo with an "ALL" row first. Choosing a year runs LoadMonthCombo, which
' reads that year's month settings into shared fields and loads the twelve month names in one of
' two orders. The handler then picks a month by index, so it depends on the intMonthRange value
' LoadMonthCombo has just set. The methods share the StrSql, sqlCmdTPForms and sqlReaderTPForms
' fields, and expect cnTpForms to be open.
Imports System.Data.SqlClient

Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every filter list except month in one pass; any exception is logged under this
    ''' method's name and the remaining combos are left unfilled.
    ''' </summary>
    Private Sub LoadBranchCombo()
        Try
            Dim adBranch As New SqlDataAdapter
            Dim adDept As New SqlDataAdapter
            Dim adClass As New SqlDataAdapter

            Dim DeptDS As New DataSet
            Dim BranchDT As New DataTable
            Dim ClassDT As New DataTable
            Dim DeptDT As New DataTable
            Dim WorkingATDT As New DataTable
            Dim drow As DataRow

            Application.DoEvents()


            ' A bound ComboBox does not allow direct edits to Items, so the data source is
            ' released before clearing and before the Else branch adds "ALL" by hand.
            cboBranch.DataSource = Nothing
            cboBranch.Items.Clear()
            '-----------------------------------------------------------------------
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    ' Office type 0 reads branches from the branch info table; type 1 reads from
                    ' the sub branch list; any other index gives no query and only "ALL".
                    StrSql = "Select BranchName,State, Email From [Employee Branch Info] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""

                    ' Users other than ADMIN (compared in upper case) see only branches listed for
                    ' them in UserBranchPermission; the user name is passed as a parameter, and
                    ' the SQL compares it in upper case on both sides.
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
            '---------------------------------------------------------------------
            If StrSql <> "" Then
                adBranchList = New SqlDataAdapter(StrSql, cnTpForms)
                ' The parameter is added only when the query text contains @UserName, matching the
                ' condition used to build it.
                If UCase(strLoginUserName) <> "ADMIN" Then adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                adBranchList.Fill(BranchList, "BranchList")

                BranchDT = BranchList.Tables("BranchList")
                ' An "ALL" row is inserted at position 0 so it is the first entry; only the first
                ' column is set, leaving State and Email null for that row.
                drow = BranchDT.NewRow
                drow(0) = "ALL"
                BranchDT.Rows.InsertAt(drow, 0)

                cboBranch.DataSource = BranchDT
                ' The first selected column (BranchName) is what the combo shows.
                cboBranch.DisplayMember = BranchDT.Columns(0).ColumnName
            Else
                cboBranch.Items.Add("ALL")
            End If

            '---------------------------Deptartment List-------------------------------
            cboDepartment.Items.Clear()
            ' The department, group and work-location lists are each filled as separate named
            ' tables in the same DataSet (DEPT, CLASS, WORKINGAT), so they do not overwrite each
            ' other.
            cboClass.Items.Clear()
            '-------------------------------------------------------------------------
            StrSql = "Select Distinct Departmentname From [Employee Department Info]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And Departmentname Is Not Null And Departmentname <> ' ' order By Departmentname"

            Dim adDept1 As New SqlDataAdapter(StrSql, cnTpForms)
            adDept1.Fill(DeptDS, "DEPT")

            DeptDT = DeptDS.Tables("DEPT")
            drow = DeptDT.NewRow
            drow(0) = "ALL"
            DeptDT.Rows.InsertAt(drow, 0)

            cboDepartment.DataSource = DeptDT
            cboDepartment.DisplayMember = DeptDT.Columns(0).ColumnName
            '----------------------------------------------------------------

            StrSql = "Select Distinct [Group] From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString _
            & " ANd [Group] Is Not Null And [Group] <> '' Order By [Group]"

            Dim adClass1 As New SqlDataAdapter(StrSql, cnTpForms)
            adClass1.Fill(DeptDS, "CLASS")
            ClassDT = DeptDS.Tables("CLASS")
            drow = ClassDT.NewRow
            drow(0) = "ALL"
            ClassDT.Rows.InsertAt(drow, 0)
            cboClass.DataSource = ClassDT
            cboClass.DisplayMember = ClassDT.Columns(0).ColumnName

            '-----------------------------------------------------------------------
            StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString _
            & " And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"

            Dim adWorkingAT1 As New SqlDataAdapter(StrSql, cnTpForms)
            adWorkingAT1.Fill(DeptDS, "WORKINGAT")
            WorkingATDT = DeptDS.Tables("WORKINGAT")
            drow = WorkingATDT.NewRow
            drow(0) = "ALL"
            WorkingATDT.Rows.InsertAt(drow, 0)
            cboWorkingAT.DataSource = WorkingATDT
            cboWorkingAT.DisplayMember = WorkingATDT.Columns(0).ColumnName
            '-----------------------------------------------------------------------
        Catch ex As Exception
            LogError(ex.Message, "LoadBranchCombo", True)
        Finally
            ' Shared command and text fields are reset so later callers start fresh; a reader left
            ' open on the shared field is closed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets the month-period defaults first so they stand when no FY row is found, then overrides
    ''' them from the latest FY settings row.
    ''' </summary>
    Private Sub LoadMonthCombo()
        Try
            '-------Change Month-----------
            Dim MonthArray() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
            Dim MonthArray1() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}
            cboMonth.ForeColor = Color.BlueViolet
            cboMonth.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' Defaults: period starts on day "01", ends at "Month End", weeks start on MON.
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatuas = 1
            strWeekStartFrom = "MON"
            ' Picks the row with the greatest FinancialYear not later than the chosen one, so
            ' settings saved for an earlier year carry forward.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" _
           & intDeductorAssesseeNo.ToString _
           & " And   FinancialYear<=@FinancialYear )"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' Only the first four characters of the year text are passed, e.g. "2023-24" becomes
            ' "2023".
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader


            If sqlReaderTPForms.HasRows Then
                If sqlReaderTPForms.Read Then
                    ' Each setting falls back to its default when the column is DBNull.
                    strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
                    strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT"))
                    MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                    strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms("WeekStartFrom")), "MON", sqlReaderTPForms("WeekStartFrom"))

                    If IsDBNull(sqlReaderTPForms("StartingYear")) = False Then

                        ' StartingYear picks the list order: "MAR" gives MAR to FEB with
                        ' intMonthRange 1, "APR" gives APR to MAR with intMonthRange 2. Any other
                        ' value sets range 1 and leaves the month items as they were.
                        Select Case sqlReaderTPForms("StartingYear")
                            Case "MAR"
                                intMonthRange = 1

                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(MonthArray1)

                            Case "APR"
                                intMonthRange = 2
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(MonthArray)
                            Case Else
                                intMonthRange = 1
                        End Select

                    End If

                    sqlReaderTPForms.Close()
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "LoadMonthCombo", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Index -1 occurs when the selection is cleared; no month work is done then.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub

        ' Must run before the index choice below, which reads intMonthRange and relies on the
        ' month items it loads.
        LoadMonthCombo()

        ' For these license types, when the payroll module flag is off, the first month is always
        ' selected.
        If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.DEMO_EXPIRED) And blnPayRollModule = False Then
            cboMonth.SelectedIndex = 0
            Exit Sub
        End If

        ' Selects the month before today's in the current list order, e.g. in August (8) with the
        ' APR order index 3 is MAY+2 = JUL. In the year's opening month there is no earlier entry,
        ' so index 0 is used.
        intMonth = Month(Today)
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
            ' Same rule for the MAR-first order: January (1) gives index 9 (DEC), and March falls
            ' back to index 0 (MAR).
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

    End Sub


    ''' <summary>
    ''' Turns a three-letter upper-case month name, as used in the combo lists, into its calendar
    ''' number, e.g. "JAN" gives 1 and "MAR" gives 3; any other text gives 0.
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

End Class
