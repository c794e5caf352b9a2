' Fills the attendance register's filter combos and month list from the database and picks a
' default month. LoadBranchCombo binds branch, department, group and work-location lists, each
' headed by an "ALL" row. The financial-year handler calls LoadMonthCombo, which reads that year's
' month and week settings into shared fields and fills the month list in March-first or
' April-first order, and then selects a month. FindMonth turns a month abbreviation back into a
' calendar number. All methods share the class fields StrSql, sqlCmdTPForms and sqlReaderTPForms,
' which are cleared or closed in each Finally block.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Public Class frmPFAttendRegister
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The branch list goes through the class-level adBranchList into BranchList, while
    ''' departments, groups and work locations share the local dataset dsCombo under the table names
    ''' DEPT, CLASS and WORKINGAT.
    ''' </summary>
    Private Sub LoadBranchCombo()
        Dim tbDepartment, tbBranch, tbClass, tbWorkingAT As DataTable
        Dim rwNew As DataRow
        Dim adDepartmentList As SqlDataAdapter
        Dim adClassList As SqlDataAdapter
        Dim adWorkingATList As SqlDataAdapter
        Dim dsCombo As DataSet

        Try

            adDepartmentList = New SqlDataAdapter
            adClassList = New SqlDataAdapter
            adWorkingATList = New SqlDataAdapter
            dsCombo = New DataSet
            tbDepartment = New DataTable
            tbBranch = New DataTable
            tbClass = New DataTable
            tbWorkingAT = New DataTable

            Application.DoEvents()
            ' The binding is removed before Items.Clear because WinForms does not allow a bound
            ' combo's Items collection to be changed.
            cboBranch.DataSource = Nothing
            cboBranch.Items.Clear()

            ' The office type selected on the organisation form picks the source table: 0 reads
            ' company branches and 1 reads sub-branches. Any other index builds no query, so the
            ' combo holds only "ALL".
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0 'Company or Office
                    StrSql = "Select BranchName,State, Email From [Employee Branch Info]" & _
                                " Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    ' Users other than ADMIN only see branches listed for them in
                    ' UserBranchPermission. Both sides are upper-cased, so the user-name match
                    ' ignores case.
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"

                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Case 1 'Sub Branch
                    StrSql = "Select BranchName,State From [Deductor Sub Branch List]" & _
                                " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Case Else
                    StrSql = ""

            End Select
            If StrSql <> "" Then
                adBranchList = New SqlDataAdapter(StrSql, cnTpForms)
                ' The parameter is added in every case, but only the non-ADMIN query refers to it.
                adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))

                adBranchList.Fill(BranchList, "BranchList")

                tbBranch = BranchList.Tables("BranchList")
                ' Column 0 is BranchName, so the inserted row shows "ALL" as the first entry, and
                ' that column is also used as the display member.
                rwNew = tbBranch.NewRow
                rwNew(0) = "ALL"
                tbBranch.Rows.InsertAt(rwNew, 0)
                cboBranch.DataSource = tbBranch
                cboBranch.DisplayMember = tbBranch.Columns(0).ColumnName
            Else
                ' This is reached only with no query, and the combo was unbound above, so adding
                ' directly to Items is allowed.
                cboBranch.Items.Add("ALL")
            End If

            cboDepartment.Items.Clear()
            cboClass.Items.Clear()

            ' SQL Server ignores trailing spaces when comparing strings, so excluding ' ' here
            ' filters the same values as excluding ''.
            StrSql = "Select Distinct Departmentname From [Employee Department Info] " & _
                     " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Departmentname Is Not Null And Departmentname <> ' '" & _
                     " order By Departmentname"
            adDepartmentList = New SqlDataAdapter(StrSql, cnTpForms)
            adDepartmentList.Fill(dsCombo, "DEPT")

            tbDepartment = dsCombo.Tables("DEPT")
            rwNew = tbDepartment.NewRow
            rwNew(0) = "ALL"
            tbDepartment.Rows.InsertAt(rwNew, 0)

            cboDepartment.DataSource = tbDepartment
            cboDepartment.DisplayMember = tbDepartment.Columns(0).ColumnName

            ' Groups and work locations are filtered by intDeductorId, while branches and
            ' departments are filtered by intDeductorAssesseeNo.
            StrSql = "Select Distinct [Group] From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & "" & _
            " ANd [Group] Is Not Null And [Group] <> '' Order By [Group]"
            adClassList = New SqlDataAdapter(StrSql, cnTpForms)
            adClassList.Fill(dsCombo, "CLASS")

            tbClass = dsCombo.Tables("CLASS")
            rwNew = tbClass.NewRow
            rwNew(0) = "ALL"
            tbClass.Rows.InsertAt(rwNew, 0)
            cboClass.DataSource = tbClass
            cboClass.DisplayMember = tbClass.Columns(0).ColumnName

            StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & "" & _
                   " And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"
            adWorkingATList = New SqlDataAdapter(StrSql, cnTpForms)
            adWorkingATList.Fill(dsCombo, "WORKINGAT")

            tbWorkingAT = dsCombo.Tables("WORKINGAT")
            rwNew = tbWorkingAT.NewRow
            rwNew(0) = "ALL"
            tbWorkingAT.Rows.InsertAt(rwNew, 0)
            cboWorkingAT.DataSource = tbWorkingAT
            cboWorkingAT.DisplayMember = tbWorkingAT.Columns(0).ColumnName

        Catch ex As Exception
            ' A failure is only logged, so any combos bound before the error stay filled and the
            ' later ones keep their earlier contents.
            LogError(ex.Message, "LoadBranchCombo", True)
        Finally
            ' The shared reader is closed here in case an earlier method left it open on
            ' cnTpForms.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The month combo is filled with one of two orders: strMonthArray runs APR to MAR and
    ''' strMonthArray1 runs MAR to FEB.
    ''' </summary>
    Private Sub LoadMonthCombo()
        Dim strMonthArray() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim strMonthArray1() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}
        Try
            cboMonth.ForeColor = Color.BlueViolet
            cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' These defaults are set before the query, so they still apply when no settings row
            ' exists or a column is null.
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatuas = 1
            strWeekStartFrom = "MON"
            ' The query takes the settings row with the latest FinancialYear not later than the
            ' first four characters of the selected financial year. This lets a year without its
            ' own row inherit the nearest earlier one.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" & _
                     " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" & _
                     " And   FinancialYear<=@FinancialYear )"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                If sqlReaderTPForms.Read Then
                    ' Each IIf swaps a DBNull column for the same default that was set above.
                    strMonthStart = IIf(IsDBNull(sqlReaderTPForms.Item("MonthStartFrom")) = True, "01", sqlReaderTPForms.Item("MonthStartFrom"))
                    strMonthEnd = IIf(IsDBNull(sqlReaderTPForms.Item("MonthEndAT")) = True, "Month End", sqlReaderTPForms.Item("MonthEndAT"))
                    MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms.Item("MonthOF")) = True, MonthStart.From_Cureent_Month, sqlReaderTPForms.Item("MonthOF"))
                    strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms.Item("WeekStartFrom")) = True, "MON", sqlReaderTPForms.Item("WeekStartFrom"))
                    ' "MAR" sets intMonthRange 1 with the March-first list, and "APR" sets 2 with
                    ' the April-first list. Any other value sets 1 but leaves the combo items as
                    ' they were. A null StartingYear changes neither intMonthRange nor the items.
                    If IsDBNull(sqlReaderTPForms.Item("StartingYear")) = False Then
                        Select Case sqlReaderTPForms.Item("StartingYear")
                            Case "MAR"
                                intMonthRange = 1
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(strMonthArray1)
                            Case "APR"
                                intMonthRange = 2
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(strMonthArray)
                            Case Else
                                intMonthRange = 1

                        End Select
                    End If
                    ' Closing here frees the connection for the next command; the Finally block
                    ' closes the reader again only as a fallback.
                    sqlReaderTPForms.Close()
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "LoadMonthCombo", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub
    Private Sub cboFinancialYear_SelectedIndexChanged( _
ByVal sender As Object, _
ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        ' A cleared selection fires this event with index -1, and that case is skipped.
        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        LoadMonthCombo()
        ' For these licence types without the payroll module, the first month in the list is
        ' always selected.
        If ((LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.DEMO_EXPIRED) And blnPayRollModule = False) Then
            cboMonth.SelectedIndex = 0
        Else
            intMonth = DateAndTime.Month(Now.Today)
            ' With the April-first list, today's month maps to the previous month's index. For
            ' example, July (7) gives index 2, which is JUN, and January gives 8, which is DEC.
            ' April has no earlier month in the year, so it also gets index 0 (APR).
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
                ' With the March-first list, the mapping is shifted by one. May (5) gives index 1,
                ' which is APR, and both March and April give 0, which is MAR. This branch also
                ' runs when intMonthRange was set to 1 for an unrecognised StartingYear.
                Select Case DateAndTime.Month(Now.Today)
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
    ''' Returns the calendar month number for an abbreviation, for example "JAN" gives 1 and "MAR"
    ''' gives 3. The text must exactly match the uppercase abbreviations used in the month lists,
    ''' and anything else returns 0.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer

        Select Case strMonth
            Case "APR"
                Return (4)


            Case "MAY"

                Return (5)

            Case "JUN"

                Return (6)



            Case "JUL"

                Return (7)


            Case "AUG"

                Return (8)


            Case "SEP"

                Return (9)

            Case "OCT"

                Return (10)


            Case "NOV"

                Return (11)


            Case "DEC"

                Return (12)


            Case "JAN"

                Return (1)


            Case "FEB"


                Return (2)


            Case "MAR"

                Return (3)


            Case Else

                Return (0)

        End Select


    End Function
End Class
