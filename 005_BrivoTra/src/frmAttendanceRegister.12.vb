Imports System.Data.SqlClient

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the form's data sets and fills the branch, department and month lists, the
    ''' attendance codes and the shift rules the register reads.
    ''' </summary>
    Private Sub frmAttendanceRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Everything below runs in one Try, so any failure is logged under this routine's name and
        ' the Finally block still restores the cursor and clears blnFormLoad.
        Try
            Me.Cursor = Cursors.AppStarting
            ' Combo changes raised while the lists fill are ignored until this is cleared.
            blnFormLoad = True
            ' The company label joins the first, middle and last name boxes of
            ' frmOrganisationIndex with single spaces, so an empty middle name leaves two spaces
            ' between the other two names.
            lblCompanyName.Text = (frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text)
            strFY = frmOrganisationIndex.cboFinancialYear.Text

            ' The three data sets are created fresh on each load, so codes and shift rules from an
            ' earlier load are dropped rather than appended to.
            dsMonthlyAttendance = New DataSet
            dsAttendanceCode = New DataSet
            dsShiftRule = New DataSet
            CheckDatabaseConnection()

            ' Branches as in the manual register: ADMIN sees all, other users only permitted ones.
            Dim dsBranch As New DataSet, drAll As DataRow
            ' Office type 0 reads branches from employee branch info and type 1 from the sub
            ' branch list; any other value leaves StrSql empty, and the branch combo then holds
            ' only the literal "ALL".
            Select Case intOfficeType
                Case 0
                    StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo "
                Case 1
                    StrSql = "Select Distinct BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=@DeductorAssesseeNo "
                Case Else
                    StrSql = ""
            End Select
            If StrSql <> "" Then
                ' The login name is upper-cased before the comparison, so any casing of ADMIN
                ' skips the permission filter; @UserName is passed upper-cased to match the
                ' Upper(UserName) in the subquery.
                If UCase(strLoginUserName) <> "ADMIN" Then
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission " & _
                                      " Where Upper(UserName)=@UserName And DeductorAssesseeNo=@DeductorAssesseeNo)"
                End If
                StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Dim adBranch As New SqlDataAdapter(StrSql, cnTpForms)
                adBranch.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                adBranch.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                adBranch.Fill(dsBranch, "BranchList")
                ' The "ALL" row is inserted after the fill at position 0, so it stays first
                ' despite the Order By, and SelectedIndex 0 further down picks it; drAll(0) is
                ' BranchName, the only selected column.
                drAll = dsBranch.Tables(0).NewRow
                drAll(0) = "ALL"
                dsBranch.Tables(0).Rows.InsertAt(drAll, 0)
                cboBranch.DataSource = dsBranch.Tables("BranchList")
                cboBranch.DisplayMember = "BranchName"
            Else
                cboBranch.Items.Add("ALL")
            End If

            Dim dsDepartment As New DataSet
            Dim adDepartment As New SqlDataAdapter("Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Departmentname Is Not Null And Departmentname <> '' Order By Departmentname", cnTpForms)
            adDepartment.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adDepartment.Fill(dsDepartment, "DepartmentList")
            drAll = dsDepartment.Tables(0).NewRow
            ' The department list's first entry is "All" in this casing, unlike the branch list's
            ' "ALL".
            drAll(0) = "All"
            dsDepartment.Tables(0).Rows.InsertAt(drAll, 0)
            cboDepartment.DataSource = dsDepartment.Tables("DepartmentList")
            cboDepartment.DisplayMember = "Departmentname"

            ' Column 1 must be the colour: the register reads it as ItemArray(1).
            dsAttendanceCode.Tables.Add(frmCustomize.LoadCodes(intDeductorAssesseeNo))
            dsAttendanceCode.Tables(0).Columns("AttCodeColor").SetOrdinal(1)

            ' Shift rules are kept in a form-level adapter and data set, ordered by branch,
            ' department and Level.
            daShiftRule = New SqlDataAdapter("Select * From [ShiftRules] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By BranchName,Department,Level", cnTpForms)
            daShiftRule.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            daShiftRule.Fill(dsShiftRule, "ShiftRules")

            LoadMonthCombo()

            ' These selections are made while blnFormLoad is still True, so combo change handlers
            ' ignore them; cboAttendanceTYPE starts on its second item.
            cboBranch.SelectedIndex = 0
            cboDepartment.SelectedIndex = 0
            cboAttendanceTYPE.SelectedIndex = 1
            cboMonth.SelectedIndex = 0
            blnFormLoad = False
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmAttendanceRegister_Load", True)
        Finally
            ' Cleared again here so an exception before the normal reset cannot leave combo
            ' changes ignored for the rest of the form's life.
            blnFormLoad = False
            ' StrSql is shared by other routines, so it is reset once this routine is done with
            ' it.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
