' Shows the leave structure set for one employee of an organisation in a spreadsheet grid, one row
' per leave per financial year. On load, the organisation's leave master goes into a second grid,
' whose names become the list behind a combo column in the structure grid, and the branch,
' department, designation and class filter combos are filled, each with "ALL" first. Choosing an
' employee reloads the shared datasets dsLeavesUtilised and dsLeaveStructure and rebuilds the
' financial-year combo, then calls the year handler, which copies the matching rows into the grid.
' The flags blnLoading, blnEmployeeLoading and blnFYLoading are raised around data binding so that
' the SelectedIndexChanged events it fires return early.
Option Explicit On
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Theme images are copied from buttons on frmAttaindenceRegForm, and only when
    ''' blnApplyColorTheme is set; otherwise every control keeps its designer image.
    ''' </summary>
    Private Sub FormSettings()

        If TPFormMain.blnApplyColorTheme Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage

            Panel3.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Panel3.BackgroundImageLayout = ImageLayout.Stretch

            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCopy.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            btnSaveLeave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCloseLeave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnApply.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            Button2.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnReplaceLeaveStructure.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

    End Sub

    ''' <summary>
    ''' Escape closes the copy panel and the leave master panel. Each is checked on its own, so one
    ''' key press hides both if both are open. Other keys are ignored.
    ''' </summary>
    Private Sub frmEmployeeWiseLeaveStructure_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                With pnlCopyLeaveStructure
                    If .Visible Then
                        .Visible = False
                    End If
                End With

                With pnlLeaveMaster
                    If .Visible Then
                        .Visible = False
                    End If
                End With
        End Select
    End Sub

    Private Sub frmEmployeeWiseLeaveStructure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            FormSettings()
            ' Raised before the combos are bound, because binding a DataSource fires
            ' SelectedIndexChanged while the filters are still half built.
            blnLoading = True
            cboEmployee.Enabled = True
            cboFy.Enabled = True
            lstLeaves.Items.Clear()
            cboLeaveBranch.Items.Clear()
            ' The name is joined with single spaces and then trimmed, so an empty first or last
            ' name does not leave a blank at either end.
            lblnAME.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            lblnAME.Text = Trim(lblnAME.Text)


            ' Rows with a null or empty ID or name are skipped, and the ORDER BY on PaidLeave
            ' fixes the row order that lstLeaves copies below.
            StrSql = "Select PaidLeaveID,PaidLeave,Remark,DeductorAssesseeNo From [OrgEmpleaveMaster]" & _
                            " Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID Is Not Null And PaidLeaveID <> ''" & _
                            " And PaidLeave Is Not Null And PaidLeave <> ''" & _
                            " Order By PaidLeave"
            adLeaveMaster = New SqlDataAdapter(StrSql, cnTpForms)
            adLeaveMaster.Fill(dsLeavMaster, "LeaveMaster")

            ' Once bound, column 0 of the master grid holds PaidLeaveID, column 1 the leave name
            ' and column 2 the remark. Column 3, the organisation number, is hidden.
            sprOrgLeaves.DataSource = dsLeavMaster
            sprOrgLeaves_Sheet1.Columns(1).Width = 169.0F
            sprOrgLeaves_Sheet1.Columns(2).Width = 314.0F
            sprOrgLeaves_Sheet1.Columns(3).Visible = False
            ' Rows are later written sorted by StructureEffectiveFY, so rows of the same year sit
            ' together and this merge shows their year once.
            sprLeaveStructure_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
            ' Ten blank rows are added straight after the loaded ones, to take new entries. With 4
            ' leaves loaded they take indexes 4 to 13.
            sprOrgLeaves_Sheet1.AddUnboundRows(sprOrgLeaves_Sheet1.NonEmptyRowCount, 10)


            ' NonEmptyRowCount counts only rows holding data, so the ten blank rows add nothing to
            ' the list.
            For lnIndex As Integer = 0 To sprOrgLeaves_Sheet1.NonEmptyRowCount - 1
                lstLeaves.Items.Add(sprOrgLeaves_Sheet1.Cells(lnIndex, 1).Text)
            Next
            ' Column 1 of the structure grid becomes a combo whose choices come from lstLeaves,
            ' which limits a row's leave to a name from the master.
            Dim objComboType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
            objComboType.ListControl = lstLeaves
            sprLeaveStructure_Sheet1.Columns(1).CellType = objComboType

            Dim daEmployeeWiseLeaveStructure As New SqlDataAdapter
            Dim dtBranch As New DataTable
            Dim dtDepartment As New DataTable
            Dim dtDesignation As New DataTable
            Dim dtClass As New DataTable
            Dim dsEmpLeaveStructure As New DataSet
            Dim drRow As DataRow
            ' Each filter list is built the same way: distinct non-empty names, sorted, then an
            ' "ALL" row added.
            StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            daEmployeeWiseLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
            daEmployeeWiseLeaveStructure.Fill(dsEmpLeaveStructure, "Branch")
            dtBranch = dsEmpLeaveStructure.Tables("Branch")

            drRow = dtBranch.NewRow
            drRow(0) = "ALL"

            ' The row is inserted at index 0 instead of appended, so "ALL" is always the first and
            ' default choice, whatever the sort order.
            dtBranch.Rows.InsertAt(drRow, 0)
            cboLeaveBranch.DataSource = dtBranch
            cboLeaveBranch.DisplayMember = dtBranch.Columns(0).ColumnName

            StrSql = "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And Departmentname Is Not Null And Departmentname <> ''  Order By Departmentname"
            ' Removing the branch table from the dataset lets the next Fill create a new
            ' "Department" table. dtBranch is only taken out of the collection, so it stays bound
            ' to cboLeaveBranch.
            dsEmpLeaveStructure.Tables.Clear()
            daEmployeeWiseLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
            daEmployeeWiseLeaveStructure.Fill(dsEmpLeaveStructure, "Department")
            dtDepartment = dsEmpLeaveStructure.Tables("Department")
            drRow = dtDepartment.NewRow
            drRow(0) = "ALL"
            dtDepartment.Rows.InsertAt(drRow, 0)
            cboLeaveDepartment.DataSource = dtDepartment
            cboLeaveDepartment.DisplayMember = dtDepartment.Columns(0).ColumnName

            StrSql = "Select Distinct Designation From [Employee Designation Info] Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And Designation Is Not Null And Designation <> '' Order By Designation "
            dsEmpLeaveStructure.Tables.Clear()
            daEmployeeWiseLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
            daEmployeeWiseLeaveStructure.Fill(dsEmpLeaveStructure, "Designation")
            dtDesignation = dsEmpLeaveStructure.Tables("Designation")
            drRow = dtDesignation.NewRow
            drRow(0) = "ALL"
            dtDesignation.Rows.InsertAt(drRow, 0)
            cboDesignation.DataSource = dtDesignation
            cboDesignation.DisplayMember = dtDesignation.Columns(0).ColumnName

            StrSql = "Select Distinct ClassName From [Employee Class Info] Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And ClassName Is Not Null And ClassName <> '' Order By ClassName"
            dsEmpLeaveStructure.Tables.Clear()
            daEmployeeWiseLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
            daEmployeeWiseLeaveStructure.Fill(dsEmpLeaveStructure, "Class")
            dtClass = dsEmpLeaveStructure.Tables("Class")
            drRow = dtClass.NewRow
            drRow(0) = "ALL"
            dtClass.Rows.InsertAt(drRow, 0)
            cboClas.DataSource = dtClass
            cboClas.DisplayMember = dtClass.Columns(0).ColumnName

            cboEmployee.Items.Clear()


            ' Clears the data of every occupied row across all columns. The final True limits it
            ' to data, leaving cell formatting in place.
            sprLeaveStructure_Sheet1.ClearRange(0, 0, sprLeaveStructure_Sheet1.NonEmptyRowCount, sprLeaveStructure_Sheet1.ColumnCount, True)

            UpdateTable()
            ' The employee list follows the filters, which were set while blnLoading held their events back.
            blnLoading = False
            LoadEmployeeList()
        Catch ex As Exception
            ' Errors are logged and not rethrown, so the form still opens with whatever had loaded
            ' before the failure.
            LogError(ex.Message, "frmEmployeeWiseLeaveStructure_Load", True)
        Finally
            ' The Finally block clears shared module fields. It lowers blnLoading again in case an
            ' exception skipped that earlier step, and resets blnLeaveMasterChanged so that
            ' loading does not count as an edit.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
            blnLoading = False
            blnLeaveMasterChanged = False
        End Try
    End Sub

    Private Sub cboEmployee_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployee.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Exit Sub inside Try still runs Finally, so the wait cursor set above is restored on
            ' every early exit.
            If blnEmployeeLoading Then Exit Sub
            ' Dropping RowCount to 0 removes every row, together with its text and colours, before
            ' 20 blank rows are added back.
            sprLeaveStructure_Sheet1.RowCount = 0
            sprLeaveStructure_Sheet1.RowCount = 20

            ' The combo must be unbound first, because Items cannot be cleared while a DataSource
            ' is set.
            cboFy.DataSource = Nothing
            ' DataSet.Clear removes the previous employee's rows but keeps the tables. So after
            ' the first employee, Tables.Count stays above zero and the next Fill does not mix in
            ' old rows.
            dsLeaveStructure.Clear()
            dsLeavesUtilised.Clear()
            cboFy.Items.Clear()
            Dim dgEmpLeaveStructure As New SqlDataAdapter
            Dim dtFY1 As New DataTable
            ' With no employee chosen, the grid and year combo stay empty.
            If cboEmployee.SelectedIndex = -1 Then Exit Sub
            Dim drFY As DataRow
            ' Binding cboFy below fires its SelectedIndexChanged. This flag makes that call return
            ' early, and the handler is then called once on purpose at the end.
            blnFYLoading = True
            ' Only the employee ID is passed as a parameter. The organisation IDs are joined into
            ' the text as numbers.
            StrSql = "Select * From [Employee Attaindence Register]" & _
                        " Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & _
                        " And DeductorId=" & lnLeaveStructureOrgID.ToString & " And EmployeeId=@EmployeeId And AY Is Not Null" & _
                        " Order By AY DESC"

            dgEmpLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
            ' The first field of the selected combo item is used as the employee ID.
            dgEmpLeaveStructure.SelectCommand.Parameters.AddWithValue("@EmployeeId", cboEmployee.Items(cboEmployee.SelectedIndex)(0).ToString)
            dgEmpLeaveStructure.Fill(dsLeavesUtilised, "LeavesUtilised")

            ' The join keeps only structure rows whose leave exists in the same organisation's
            ' master. Sorting by year and then by leave name groups the rows by year, which the
            ' merged column 0 relies on.
            StrSql = "Select A.PaidLeaveID,A.StructureEffectiveFY,A.CarryForward,A.EncashFlag,A.MonthlyAllowedLeaves,A.AnnuallyAllowedLeaves,A.LeavesInContinuation,A.BalanceLeaves ,A.Remark,A.SetMnthlyLeaveMinMax, B.PaidLeaveID As MasterLeaveID,B.PaidLeave From [EmployeeWiseLeaveStructure] A ,[OrgEmpleaveMaster] B" & _
                        " Where A.PaidLeaveID=B.PaidLeaveID And A.DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And " & _
                        " A.EmployeeID=@EmployeeId And B.DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & _
                        " Order By A.StructureEffectiveFY,B.PaidLeave"




            dgEmpLeaveStructure = New SqlDataAdapter(StrSql, cnTpForms)
            dgEmpLeaveStructure.SelectCommand.Parameters.AddWithValue("@EmployeeId", cboEmployee.Items(cboEmployee.SelectedIndex)(0).ToString)
            dgEmpLeaveStructure.Fill(dsLeaveStructure, "LeaveStructure")


            ' ToTable(True, ...) keeps each distinct year once, in the table's order. Three rows
            ' for year A and two for year B give the two rows A and B.
            dtFY1 = dsLeaveStructure.Tables(0).DefaultView.ToTable(True, "StructureEffectiveFY")
            drFY = dtFY1.NewRow
            drFY(0) = "ALL"

            ' "ALL" at index 0 is what the year handler's Case 0 treats as "every year".
            dtFY1.Rows.InsertAt(drFY, 0)
            cboFy.DataSource = dtFY1
            cboFy.DisplayMember = dtFY1.Columns(0).ColumnName
            blnFYLoading = False
            ' The event fired by binding was suppressed, so the grid is filled here with this
            ' direct call.
            If cboFy.SelectedIndex >= 0 Then
                cboFy_SelectedIndexChanged(sender, e)
            End If

        Catch ex As Exception
            LogError(ex.Message, "cboEmployee_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader if another routine left it open.
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
            ' Lowered again in Finally, so an exception between raising and lowering it does not
            ' leave the year handler disabled.
            blnFYLoading = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cboFy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFy.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid and lstLeaves are reset before the flag checks. An early return therefore
            ' still leaves the grid blank and the list empty until a later call.
            sprLeaveStructure_Sheet1.RowCount = 0
            sprLeaveStructure_Sheet1.RowCount = 20
            lstLeaves.Items.Clear()
            Dim lnIndex As Integer
            If blnFYLoading Then Exit Sub
            If cboFy.SelectedIndex = -1 Then Exit Sub
            ' The list is refilled from the master grid and the combo type attached again, because
            ' lstLeaves was cleared above.
            For lnIndex = 0 To sprOrgLeaves_Sheet1.NonEmptyRowCount - 1
                lstLeaves.Items.Add(sprOrgLeaves_Sheet1.Cells(lnIndex, 1).Text)
            Next
            Dim objComboType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
            objComboType.ListControl = lstLeaves
            sprLeaveStructure_Sheet1.Columns(1).CellType = objComboType



            ' Index 0 ("ALL") copies every loaded row; any other index copies only the rows of the
            ' chosen year.
            Select Case cboFy.SelectedIndex
                Case -1, 0
                    ' There is no table until an employee has been loaded for the first time.
                    If dsLeaveStructure.Tables.Count = 0 Then Exit Sub
                    For lnIndex = 0 To dsLeaveStructure.Tables(0).Rows.Count - 1
                        ' This keeps one blank row below the last filled row. With 20 rows, index
                        ' 19 raises RowCount to 21, and 25 data rows end with 26 rows.
                        If lnIndex >= sprLeaveStructure_Sheet1.RowCount - 1 Then
                            sprLeaveStructure_Sheet1.RowCount += 1
                        End If
                        ' IIf evaluates both branches, and nulls are shown as "" for text, False
                        ' for check columns and 0 for numbers.
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 0).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("StructureEffectiveFY")), "", dsLeaveStructure.Tables(0).Rows(lnIndex).Item("StructureEffectiveFY"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 1).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("PaidLeave")), "", dsLeaveStructure.Tables(0).Rows(lnIndex).Item("PaidLeave"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 2).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("CarryForward")), False, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("CarryForward"))
                        ' A set SetMnthlyLeaveMinMax turns the leave name red. It is never set
                        ' back here; the row reset at the top of this handler clears earlier
                        ' colours.
                        If IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("SetMnthlyLeaveMinMax")), False, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("SetMnthlyLeaveMinMax")) = True Then
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 1).ForeColor = Color.Red
                        End If
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 3).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("EncashFlag")), False, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("EncashFlag"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 4).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("MonthlyAllowedLeaves")), 0, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("MonthlyAllowedLeaves"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 5).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("AnnuallyAllowedLeaves")), 0, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("AnnuallyAllowedLeaves"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 6).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("LeavesInContinuation")), 0, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("LeavesInContinuation"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 7).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("BalanceLeaves")), 0, dsLeaveStructure.Tables(0).Rows(lnIndex).Item("BalanceLeaves"))
                        sprLeaveStructure_Sheet1.Cells(lnIndex, 8).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Rows(lnIndex).Item("Remark")), "", dsLeaveStructure.Tables(0).Rows(lnIndex).Item("Remark"))
                    Next
                Case Else
                    Dim strFlt As String
                    ' The filter matches the year text exactly as shown in the combo.
                    strFlt = "StructureEffectiveFY='" & cboFy.Text & "'"

                    If dsLeaveStructure.Tables.Count = 0 Then Exit Sub

                    ' Select is run again for each cell. The table does not change inside the
                    ' loop, so lnIndex points at the same filtered row every time.
                    If dsLeaveStructure.Tables(0).Select(strFlt).Length > 0 Then
                        For lnIndex = 0 To dsLeaveStructure.Tables(0).Select(strFlt).Length - 1
                            If lnIndex >= sprLeaveStructure_Sheet1.RowCount - 1 Then
                                sprLeaveStructure_Sheet1.RowCount += 1
                            End If
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 0).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("StructureEffectiveFY")), "", dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("StructureEffectiveFY"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 1).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("PaidLeave")), "", dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("PaidLeave"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 2).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("CarryForward")), False, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("CarryForward"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 3).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("EncashFlag")), False, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("EncashFlag"))
                            If IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("SetMnthlyLeaveMinMax")), False, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("SetMnthlyLeaveMinMax")) = True Then
                                sprLeaveStructure_Sheet1.Cells(lnIndex, 1).ForeColor = Color.Red
                            End If
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 4).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("MonthlyAllowedLeaves")), 0, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("MonthlyAllowedLeaves"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 5).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("AnnuallyAllowedLeaves")), 0, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("AnnuallyAllowedLeaves"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 6).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("LeavesInContinuation")), 0, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("LeavesInContinuation"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 7).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("BalanceLeaves")), 0, dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("BalanceLeaves"))
                            sprLeaveStructure_Sheet1.Cells(lnIndex, 8).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("Remark")), "", dsLeaveStructure.Tables(0).Select(strFlt)(lnIndex).Item("Remark"))
                        Next

                    End If


            End Select

        Catch ex As Exception
            ' Errors are logged and the grid keeps whatever rows were written before the failure.
            LogError(ex.Message, "cboFy_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
