' Saves the organisation options form: the recruitment agency grid, the employee level, department
' and designation grids, and the OK button that drives the save. Recruitment agencies are stored
' by deleting every row for the deductor and selected group, then inserting the non-blank grid
' rows, all inside one transaction on cnTpForms. The level, department and designation grids are
' merged into their cached DataTables and written back through their data adapters with command
' builders. Form-level fields StrSql, sqlCmdTPForms, the change flags and blnExecption are shared
' across these methods; btnOk_Click runs SaveOptions, then the recruitment save, then refreshes
' the index form, and closes only when blnExecption stays False.
Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    Private Sub SaveRecruitementDetails()
        Dim i As Integer
        Dim trans As SqlClient.SqlTransaction = Nothing
        Try
            ' With no recruitment type selected there is no RGroup to key rows on, so nothing is
            ' deleted or written and blnRecruitementDetailChanged stays set.
            If cboRecruitementType.SelectedIndex = -1 Then Exit Sub
            trans = cnTpForms.BeginTransaction()
            ' Rows are replaced, not merged, so agencies removed from the grid vanish from the
            ' table. For example, three stored agencies for the group and two filled grid rows
            ' leave exactly two rows after commit.
            StrSql = "Delete From [RecruitementAgencyDetails] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And RGroup=@RGroup"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' Every command run while the transaction is open must be enlisted in it, or
            ' SqlCommand refuses to execute on that connection.
            sqlCmdTPForms.Transaction = trans
            ' Prefixing "" turns a Nothing text into an empty string, so the parameter never
            ' carries Nothing.
            sqlCmdTPForms.Parameters.AddWithValue("@RGroup", "" & cboRecruitementType.Text)
            sqlCmdTPForms.ExecuteNonQuery()

            For i = 0 To sprContractorDetails_Sheet1.NonEmptyRowCount - 1
                ' Rows with a blank Name column are skipped, even when their other cells hold
                ' data.
                If Trim(sprContractorDetails_Sheet1.Cells(i, 0).Text) <> "" Then
                    StrSql = "Insert Into [RecruitementAgencyDetails] (DeductorAssesseeNo,RGroup,Name,Addr1,Addr2,Addr3,City,District,State,PinCode,Email,CellNo) Values (" + intDeductorAssesseeNo.ToString + ",@RGroup,@Name,@Addr1,@Addr2,@Addr3,@City,@District,@State,@PinCode,@Email,@CellNo)"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Transaction = trans
                    sqlCmdTPForms.Parameters.AddWithValue("@RGroup", "" & cboRecruitementType.Text)
                    ' Strings.Left truncates instead of failing. A 120-character name is stored as
                    ' its first 100 characters; address fields are cut to 50 and the pin code to
                    ' 7, while Email and CellNo pass through uncut.
                    sqlCmdTPForms.Parameters.AddWithValue("@Name", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 0).Text, 100))
                    sqlCmdTPForms.Parameters.AddWithValue("@Addr1", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 1).Text, 50))
                    sqlCmdTPForms.Parameters.AddWithValue("@Addr2", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 2).Text, 50))
                    sqlCmdTPForms.Parameters.AddWithValue("@Addr3", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 3).Text, 50))
                    sqlCmdTPForms.Parameters.AddWithValue("@City", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 4).Text, 50))
                    sqlCmdTPForms.Parameters.AddWithValue("@District", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 5).Text, 50))
                    sqlCmdTPForms.Parameters.AddWithValue("@State", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 6).Text, 50))
                    sqlCmdTPForms.Parameters.AddWithValue("@PinCode", Strings.Left(sprContractorDetails_Sheet1.Cells(i, 7).Text, 7))
                    sqlCmdTPForms.Parameters.AddWithValue("@Email", "" & sprContractorDetails_Sheet1.Cells(i, 8).Text)
                    sqlCmdTPForms.Parameters.AddWithValue("@CellNo", "" & sprContractorDetails_Sheet1.Cells(i, 9).Text)
                    ' A timeout of 0 lets each insert wait without limit; the delete keeps the
                    ' default timeout.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                    StrSql = Nothing
                    sqlCmdTPForms = Nothing
                End If
            Next
            ' Commit is reached only when the delete and every insert succeeded.
            trans.Commit()
            ' The flag is cleared only after a successful save, so pressing OK again after a
            ' failure saves the grid again.
            blnRecruitementDetailChanged = False
        Catch exp As Exception
            ' An exception stops the loop and the delete and any inserts are rolled back, so the
            ' stored rows stay as they were.
            If trans IsNot Nothing Then trans.Rollback()
            ' The error is logged, not rethrown, so btnOk_Click carries on to refresh the index
            ' form before the flag keeps this form open.
            Errors.LogError(exp.Message, "SaveRecruitementDetails", True)
            blnExecption = True

        Finally
            ' The shared command fields are cleared on every exit path, success or failure.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Each of the three grids is processed only when its change flag is set. A grid row whose Tag
    ''' holds an existing sequence number updates that DataTable row, first copying the old name
    ''' into the BeforeUpdate column and intDeductorId into BeforeUpdateID. Any other row is
    ''' appended as a new DataTable row, and the adapter then writes the added and modified rows.
    ''' </summary>
    Private Sub SaveEmployeebasicInfo()
        Dim i As Integer
        Dim cbClass As SqlClient.SqlCommandBuilder
        Dim cbDepartment As SqlClient.SqlCommandBuilder
        Dim cbDesignation As SqlClient.SqlCommandBuilder
        Dim r As DataRow
        Try
            ' Read-only users may still save here when they hold admin level.
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            StrSql = ""

            cbClass = New SqlClient.SqlCommandBuilder

            If blnLevelChanged Then
                For i = 0 To sprDefinedEmployeeLevels_Sheet1.NonEmptyRowCount - 1
                    If Trim(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Text) <> "" Then
                        ' Val turns an empty or non-numeric Tag into 0, so such a row matches only
                        ' a class with ClassSeqNo 0 and otherwise becomes a new row. A Tag of "12"
                        ' builds the filter "ClassSeqNo=12", and the first match is edited.
                        If dtClass.Select("ClassSeqNo=" & Val(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag).ToString).Length > 0 Then
                            dtClass.Select("ClassSeqNo=" & Val(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag).ToString)(0)("BeforeUpdateClass") = dtClass.Select("ClassSeqNo=" & Val(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag).ToString)(0)("CLassName")
                            dtClass.Select("ClassSeqNo=" & Val(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag).ToString)(0)("ClassName") = sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Text
                            dtClass.Select("ClassSeqNo=" & Val(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag).ToString)(0)("ClassCode") = sprDefinedEmployeeLevels_Sheet1.Cells(i, 1).Text
                            dtClass.Select("ClassSeqNo=" & Val(sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag).ToString)(0)("BeforeUpdateID") = intDeductorId
                        Else
                            ' New rows get only the deductor number, name and code; ClassSeqNo is
                            ' not set here.
                            r = dtClass.NewRow
                            r("DeductorAssesseeNo") = intDeductorAssesseeNo
                            r("ClassName") = sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Text
                            r("ClassCode") = sprDefinedEmployeeLevels_Sheet1.Cells(i, 1).Text
                            dtClass.Rows.Add(r)
                        End If
                    End If
                Next
                ' The command builder generates insert and update commands from adClass's select
                ' command, and Update sends each row according to its RowState.
                cbClass = New SqlClient.SqlCommandBuilder(adClass)
                adClass.Update(dtClass)
            End If

            If blnDepartmentChanged Then
                For i = 0 To sprDefinedEmpClass_Sheet1.NonEmptyRowCount - 1
                    If Trim(sprDefinedEmpClass_Sheet1.Cells(i, 0).Text) <> "" Then

                        If dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString).Length > 0 Then

                            dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString)(0)("BeforeUpdateDept") = dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString)(0)("Departmentname")

                            dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString)(0)("Departmentname") = sprDefinedEmpClass_Sheet1.Cells(i, 0).Text
                            dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString)(0)("DeptCode") = sprDefinedEmpClass_Sheet1.Cells(i, 1).Text
                            ' A checked cell is stored as 1; an unchecked or empty cell is stored
                            ' as 0.
                            dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString)(0)("ShiftApplicable") = IIf(sprDefinedEmpClass_Sheet1.Cells(i, 2).Value = True, 1, 0)

                            dtDepartment.Select("DeptSeqNo=" & Val(sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag).ToString)(0)("BeforeUpdateID") = intDeductorId
                        Else
                            r = dtDepartment.NewRow
                            r("DeductorAssesseeNo") = intDeductorAssesseeNo
                            r("Departmentname") = sprDefinedEmpClass_Sheet1.Cells(i, 0).Text
                            r("DeptCode") = sprDefinedEmpClass_Sheet1.Cells(i, 1).Text

                            r("ShiftApplicable") = IIf(sprDefinedEmpClass_Sheet1.Cells(i, 2).Value = True, 1, 0)
                            dtDepartment.Rows.Add(r)
                        End If
                    End If
                Next
                cbDepartment = New SqlClient.SqlCommandBuilder(adDepartment)
                adDepartment.Update(dtDepartment)
            End If

            If blnDesignationChanged Then
                For i = 0 To sprDesignation_Sheet1.NonEmptyRowCount - 1
                    If Trim(sprDesignation_Sheet1.Cells(i, 0).Text) <> "" Then
                        If dtDesignation.Select("DesigSeqNo=" & Val(sprDesignation_Sheet1.Cells(i, 0).Tag).ToString).Length > 0 Then
                            dtDesignation.Select("DesigSeqNo=" & Val(sprDesignation_Sheet1.Cells(i, 0).Tag).ToString)(0)("BeforeUpdateDesignation") = dtDesignation.Select("DesigSeqNo=" & Val(sprDesignation_Sheet1.Cells(i, 0).Tag).ToString)(0)("Designation")
                            dtDesignation.Select("DesigSeqNo=" & Val(sprDesignation_Sheet1.Cells(i, 0).Tag).ToString)(0)("Designation") = sprDesignation_Sheet1.Cells(i, 0).Text
                            dtDesignation.Select("DesigSeqNo=" & Val(sprDesignation_Sheet1.Cells(i, 0).Tag).ToString)(0)("DesignationCode") = sprDesignation_Sheet1.Cells(i, 1).Text
                            dtDesignation.Select("DesigSeqNo=" & Val(sprDesignation_Sheet1.Cells(i, 0).Tag).ToString)(0)("BeforeUpdateID") = intDeductorId
                        Else
                            r = dtDesignation.NewRow
                            r("DeductorAssesseeNo") = intDeductorAssesseeNo
                            r("Designation") = sprDesignation_Sheet1.Cells(i, 0).Text
                            r("DesignationCode") = sprDesignation_Sheet1.Cells(i, 1).Text
                            dtDesignation.Rows.Add(r)
                        End If
                    End If
                Next
                cbDesignation = New SqlClient.SqlCommandBuilder(adDesignation)
                adDesignation.Update(dtDesignation)
            End If

            ' These flags are cleared only when all three updates succeed. An exception leaves
            ' them set, so the next save merges and writes the grids again.
            blnLevelChanged = False
            blnDepartmentChanged = False
            blnDesignationChanged = False
        Catch exp As Exception
            ' Unlike the recruitment save, a failure here does not set blnExecption.
            Errors.LogError(exp.Message, "SaveEmployeebasicInfo", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The flag is reset so only a failure during this click keeps the form open.
            blnExecption = False
            If blnReadOnly = True Then
                ' Exit Sub inside Try still runs Finally. With blnExecption still False, the form
                ' closes after the message.
                MsgBox("The Organisation settings are Read Only for user - " + strLoginUserName, MsgBoxStyle.Information) : Exit Sub
            End If
            SaveOptions()
            ' The recruitment grid is written only when marked changed, and always after
            ' SaveOptions has finished.
            If blnRecruitementDetailChanged = True Then SaveRecruitementDetails()
            ' The index form reloads its options even after a failed recruitment save, because
            ' that failure is logged rather than thrown.
            My.Forms.frmOrganisationIndex.LoadOptions()
        Catch exp As Exception
            ' An exception reaching this handler keeps the form open; SaveRecruitementDetails sets
            ' the same flag when its save fails, so the form also stays open then.
            Errors.LogError(exp.Message, "btnOk_Click", True)
            blnExecption = True
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Cursor = Cursors.Default
            ' Closing only when no step set blnExecption lets the user correct the data and press
            ' OK again.
            If blnExecption = False Then Close()
        End Try
    End Sub

End Class
