' Fills the form's branch, department, class and working-at filter combos from SQL Server, and
' loads the month range and salary structure that apply to the financial year chosen on
' frmOrganisationIndex. Both routines share module-level state: the StrSql text, the cnTpForms
' connection, intDeductorAssesseeNo, intDeductorId and strLoginUserName. LoadSalaryStructure fills
' dsMonthRange and dsSalaryStructure through adMonthRange and adSalaryStructure. It returns True
' only when both sets have rows. Errors go to LogError, and each Finally block clears StrSql and
' the shared command.
Imports System.Data.SqlClient

Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    ' Declaration for Getting MonthRange and SalaryStructure 

    Private Sub LoadBranchCombo()
        Try
            Dim adBranchList As New SqlDataAdapter
            Dim adDeptName As New SqlDataAdapter
            Dim adClass As New SqlDataAdapter
            Dim adWorkingAt As New SqlDataAdapter
            Dim dsFill As New DataSet
            Dim dtDeptName As New DataTable
            Dim dtClass As New DataTable
            Dim dtBranchList As New DataTable
            Dim dtWorkingAt As New DataTable
            Dim drNew As DataRow

            cboBranch.DataSource = Nothing
            cboBranch.Items.Clear()

            ' Office type 0 reads branches from Employee Branch Info and 1 from Deductor Sub
            ' Branch List. Any other index, including -1 when nothing is selected, leaves StrSql
            ' empty, so the combo gets a single "ALL" item.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    StrSql = "Select BranchName,State, Email From [Employee Branch Info] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    ' Users other than ADMIN, compared case-insensitively, see only the branches
                    ' listed for them in UserBranchPermission. The name is matched upper-cased on
                    ' both sides through @UserName.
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
                adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                adBranchList.Fill(dsFill, "BranchList")
                dtBranchList = dsFill.Tables("BranchList")
                ' A row holding "ALL" in the first column is put at position 0 so the default
                ' choice means no branch filter. Its other columns stay null.
                drNew = dtBranchList.NewRow
                drNew(0) = "ALL"
                dtBranchList.Rows.InsertAt(drNew, 0)
                cboBranch.DataSource = dtBranchList
                cboBranch.DisplayMember = dtBranchList.Columns(0).ColumnName
            Else
                ' Adding items directly works only because DataSource was cleared above.
                cboBranch.Items.Add("ALL")
            End If

            cboDepartment.DataSource = Nothing
            cboDepartment.Items.Clear()
            cboClass.DataSource = Nothing
            cboClass.Items.Clear()

            'Department is one of the Sort By Option , so It should be from Deductor's Department
            StrSql = "Select Distinct Departmentname From [Employee Department Info]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Departmentname Is Not Null And Departmentname <> ' ' order By Departmentname"
            ' All four queries fill the same dsFill under distinct table names, so each combo
            ' binds to its own table.
            adDeptName = New SqlDataAdapter(StrSql, cnTpForms)
            adDeptName.Fill(dsFill, "DEPT")
            dtDeptName = dsFill.Tables("DEPT")
            drNew = dtDeptName.NewRow
            drNew(0) = "ALL"
            dtDeptName.Rows.InsertAt(drNew, 0)
            cboDepartment.DataSource = dtDeptName
            cboDepartment.DisplayMember = dtDeptName.Columns(0).ColumnName

            'Class is one of the Sort By Option , so It should be from Deductor's Class
            StrSql = "Select Distinct [Group] From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " ANd [Group] Is Not Null And [Group] <> '' Order By [Group]"
            adClass = New SqlDataAdapter(StrSql, cnTpForms)
            adClass.Fill(dsFill, "CLASS")
            dtClass = dsFill.Tables("CLASS")
            drNew = dtClass.NewRow
            drNew(0) = "ALL"
            dtClass.Rows.InsertAt(drNew, 0)
            cboClass.DataSource = dtClass
            cboClass.DisplayMember = dtClass.Columns(0).ColumnName


            StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"
            adWorkingAt = New SqlDataAdapter(StrSql, cnTpForms)
            adWorkingAt.Fill(dsFill, "WORKINGAT")
            dtWorkingAt = dsFill.Tables("WORKINGAT")
            drNew = dtWorkingAt.NewRow
            drNew(0) = "ALL"
            dtWorkingAt.Rows.InsertAt(drNew, 0)
            cboWorkingAT.DataSource = dtWorkingAt
            cboWorkingAT.DisplayMember = dtWorkingAt.Columns(0).ColumnName

            ' Index 0 always exists, either the inserted "ALL" row or the lone "ALL" item.
            cboBranch.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "LoadBranchCombo", True)
        Finally
            ' This routine does not use the shared command or reader itself, but it resets them
            ' and closes any reader left open.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Public Function LoadSalaryStructure() As Boolean
        Try

            ' Only the first four characters are sent as @FinancialYear, e.g. "2023-24" becomes
            ' "2023".
            strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text

            'Get Month Range
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear <=@FinancialYear) Order By FinancialYear DESC"
            ' The subquery picks the latest financial year not after the selected one, so a range
            ' entered once carries forward. With ranges stored for 2020 and 2022, choosing 2023-24
            ' returns the 2022 rows.
            adMonthRange = New SqlDataAdapter(StrSql, cnTpForms)
            adMonthRange.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(strFinancialYear, 4))
            adMonthRange.Fill(dsMonthRange, "MonthRange")
            ' The check reads Tables(0), so it relies on MonthRange being the first table in
            ' dsMonthRange.
            If dsMonthRange.Tables(0).Rows.Count = 0 Then
                MsgBox("Please give the Financial Year Range , Month Range , Week Range etc.", MsgBoxStyle.Information)
                ' Returning False tells the caller not to go on without a month range.
                LoadSalaryStructure = False
                Exit Function
            End If

            ' The same carry-forward lookup is used for the salary structure, but it must match
            ' both AssesseeNo and DeductorId.
            StrSql = "Select * From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & _
            " And FinancialYear =(Select Max(FinancialYear) From  [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And FinancialYear <=@FinancialYear) Order By FinancialYear DESC"
            adSalaryStructure = New SqlDataAdapter(StrSql, cnTpForms)
            adSalaryStructure.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(strFinancialYear, 4))
            adSalaryStructure.Fill(dsSalaryStructure, "SalaryStructure")
            If dsSalaryStructure.Tables(0).Rows.Count = 0 Then
                MsgBox("Please give the Salary structure.", MsgBoxStyle.Information)
                LoadSalaryStructure = False
                Exit Function
            End If
            LoadSalaryStructure = True
        Catch ex As Exception
            ' After an exception the function keeps its default value, False, so callers treat a
            ' failure like missing setup.
            LogError(ex.Message, "LoadSalaryStructure", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Function
End Class
