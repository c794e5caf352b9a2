Imports System.Data.SqlClient

Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the organisations of the organisation list (already limited to the user's) and opens
    ''' the one selected there; its change handler loads the lists and the deductees. The
    ''' deductee icon runs this again to rebuild the screen.
    ''' </summary>
    Private Sub frmDeducteeIndex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On any error the message is logged and execution resumes at L0, which clears the flag
        ' and resets the cursor.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Me.WindowState = FormWindowState.Maximized
        ' The flag keeps cboCompanyList_SelectedIndexChanged from loading anything while the list
        ' is bound.
        blnFormLoadInProgress = True
        strFY = frmOrganisationIndex.cboFinancialYear.Text
        Dim dtOrganisations As New DataTable
        dtOrganisations.Columns.Add("DeductorID", GetType(Long))
        dtOrganisations.Columns.Add("Name", GetType(String))
        dtOrganisations.Columns.Add("AssesseeNo", GetType(Long))
        ' Each item's subitems are read as DeductorID (0), name (1) and assessee number (2). An
        ' item whose assessee number is 0 or not numeric gets 0 from Val and is skipped.
        For Each itmOrganisation As ListViewItem In frmOrganisationIndex.lstAssesseeDisplay.Items
            If Val(itmOrganisation.SubItems(2).Text) <> 0 Then
                dtOrganisations.Rows.Add(Val(itmOrganisation.SubItems(0).Text), itmOrganisation.SubItems(1).Text, Val(itmOrganisation.SubItems(2).Text))
            End If
        Next
        cboCompanyList.DataSource = dtOrganisations
        cboCompanyList.DisplayMember = "Name"
        ' Binding can select the first row, so the selection is cleared and nothing is loaded yet.
        cboCompanyList.SelectedIndex = -1
        blnFormLoadInProgress = False
        ' Clearing this flag stops the change handler from refusing the selection below with
        ' "Please Update the Details".
        blnWorkInitialised = False
        ChangeBackColorOfDeducteeControls(False)
        ' The row with the current assessee number is selected, and this raises the change
        ' handler, which now loads that organisation. If no row matches, nothing is selected or
        ' loaded.
        For intRow As Integer = 0 To dtOrganisations.Rows.Count - 1
            If dtOrganisations.Rows(intRow)("AssesseeNo") = intDeductorAssesseeNo Then cboCompanyList.SelectedIndex = intRow
        Next
L0:     blnFormLoadInProgress = False
        Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "frmDeducteeIndex_Load", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Takes the chosen organisation, fills its branch, group and ward lists and lists its
    ''' deductees.
    ''' </summary>
    Private Sub cboCompanyList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCompanyList.SelectedIndexChanged
        On Error GoTo L1
        If cboCompanyList.SelectedIndex = -1 Or blnFormLoadInProgress Then Exit Sub
        ' While the flag is set, the handler returns without loading the newly chosen
        ' organisation.
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        blnOrganisationinfoLoading = True
        ' Each item is a DataRowView of the bound table, so the values are read by column name.
        intOrganisationID = cboCompanyList.Items(cboCompanyList.SelectedIndex)("DeductorID")
        intOrganisationAssesseeNo = cboCompanyList.Items(cboCompanyList.SelectedIndex)("AssesseeNo")
        ClearDeducteeInfo()

        Dim dtBranch As New DataTable
        StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@AssesseeNo And BranchName Is Not Null And BranchName <> ''"
        ' Users other than ADMIN see only the branches listed for them in [UserBranchPermission].
        ' Both names are uppercased, so "admin" counts as ADMIN.
        If UCase(strLoginUserName) <> "ADMIN" Then
            StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=@AssesseeNo)"
        End If
        CheckDatabaseConnection()
        Dim adBranch As New SqlDataAdapter(StrSql & " Order By BranchName", cnTpForms)
        adBranch.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intOrganisationAssesseeNo)
        ' @UserName is added for every user; for ADMIN the SQL does not use it.
        adBranch.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        adBranch.Fill(dtBranch)
        cboBranch.DataSource = dtBranch
        cboBranch.DisplayMember = "BranchName"
        cboBranch.SelectedIndex = -1

        ' Groups and wards are the deductee items (status 3) the save adds to the list.
        cboDeducteeGroup.Items.Clear()
        cboDeducteeWard.Items.Clear()
        ' One query reads both lists, and CustomiseItemType decides which combo each item goes
        ' into.
        sqlCmdTPForms = New SqlCommand("Select Distinct CustomiseItem,CustomiseItemType From [EnterPrize Customised Items] Where DeductorAssesseeNo=@AssesseeNo And CustomiseStatus=3 " & _
                                       "And CustomiseItemType In ('Group','Ward') And CustomiseItem Is Not Null And CustomiseItem <> '' Order By CustomiseItem", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intOrganisationAssesseeNo)
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        Do While sqlReaderTPForms.Read
            If sqlReaderTPForms("CustomiseItemType") = "Group" Then
                cboDeducteeGroup.Items.Add(sqlReaderTPForms("CustomiseItem"))
            Else
                cboDeducteeWard.Items.Add(sqlReaderTPForms("CustomiseItem"))
            End If
        Loop
        sqlReaderTPForms.Close()

        txtSearch.Text = ""
        blnOrganisationinfoLoading = False
        LoadAssesseeList()
' Both the normal path and the error path arrive here. Filling the fields raised TextChanged, so
' the changed flag is cleared, and a reader left open by an error is closed.
L0:     blnOrganisationinfoLoading = False
        blnDeducteeDetailsChanged = False
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "cboCompanyList_SelectedIndexChanged", True)
        Resume L0
    End Sub

#Region "Deductee fields"

    Private Sub txtDeductee_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.GotFocus, cboDeducteeGroup.GotFocus, cboDeducteeResidentialStatus.GotFocus, _
            cboDeducteeState.GotFocus, cboDeducteeStatus.GotFocus, cboDeducteeWard.GotFocus, txtContactPerson.GotFocus, txtDeducteeAddr1.GotFocus, txtDeducteeAddr4.GotFocus, _
            txtDeducteeAddress2.GotFocus, txtDeducteeAddress3.GotFocus, txtDeducteeCellNo.GotFocus, txtDeducteeCity.GotFocus, txtDeducteeDistrict.GotFocus, txtDeducteeEmail.GotFocus, _
            txtDeducteeName.GotFocus, txtDeducteePAN.GotFocus, txtDeducteePIN.GotFocus, txtDeducteePhone.GotFocus, txtDeducteeRemark.GotFocus, txtDeducteeStd.GotFocus
        SetBackSetting(CType(sender, Control))
    End Sub

    Private Sub txtDeductee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.LostFocus, cboDeducteeGroup.LostFocus, cboDeducteeResidentialStatus.LostFocus, _
            cboDeducteeState.LostFocus, cboDeducteeStatus.LostFocus, cboDeducteeWard.LostFocus, txtContactPerson.LostFocus, txtDeducteeAddr1.LostFocus, txtDeducteeAddr4.LostFocus, _
            txtDeducteeAddress2.LostFocus, txtDeducteeAddress3.LostFocus, txtDeducteeCellNo.LostFocus, txtDeducteeCity.LostFocus, txtDeducteeDistrict.LostFocus, txtDeducteeEmail.LostFocus, _
            txtDeducteeName.LostFocus, txtDeducteePAN.LostFocus, txtDeducteePIN.LostFocus, txtDeducteePhone.LostFocus, txtDeducteeRemark.LostFocus, txtDeducteeStd.LostFocus
        RestoreBackSetting(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Marks the deductee as changed, so the save writes the row.
    ''' </summary>
    Private Sub txtDeductee_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.TextChanged, cboDeducteeGroup.TextChanged, cboDeducteeResidentialStatus.TextChanged, _
            cboDeducteeState.TextChanged, cboDeducteeStatus.TextChanged, cboDeducteeWard.TextChanged, txtContactPerson.TextChanged, txtDeducteeAddr1.TextChanged, txtDeducteeAddr4.TextChanged, _
            txtDeducteeAddress2.TextChanged, txtDeducteeAddress3.TextChanged, txtDeducteeCellNo.TextChanged, txtDeducteeCity.TextChanged, txtDeducteeDistrict.TextChanged, txtDeducteeEmail.TextChanged, _
            txtDeducteeName.TextChanged, txtDeducteePAN.TextChanged, txtDeducteePIN.TextChanged, txtDeducteePhone.TextChanged, txtDeducteeRemark.TextChanged, txtDeducteeStd.TextChanged
        ' This handler also fires when code fills the fields, which is why the loader clears the
        ' flag afterwards.
        blnDeducteeDetailsChanged = True
    End Sub

    ''' <summary>
    ''' Enter goes to the next field; PAN takes capitals; PIN, STD code, phone and cell numbers
    ''' take digits only.
    ''' </summary>
    Private Sub txtDeductee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBranch.KeyPress, cboDeducteeGroup.KeyPress, cboDeducteeResidentialStatus.KeyPress, _
            cboDeducteeState.KeyPress, cboDeducteeStatus.KeyPress, cboDeducteeWard.KeyPress, txtContactPerson.KeyPress, txtDeducteeAddr1.KeyPress, txtDeducteeAddr4.KeyPress, _
            txtDeducteeAddress2.KeyPress, txtDeducteeAddress3.KeyPress, txtDeducteeCellNo.KeyPress, txtDeducteeCity.KeyPress, txtDeducteeDistrict.KeyPress, txtDeducteeEmail.KeyPress, _
            txtDeducteeName.KeyPress, txtDeducteePAN.KeyPress, txtDeducteePIN.KeyPress, txtDeducteePhone.KeyPress, txtDeducteeRemark.KeyPress, txtDeducteeStd.KeyPress
        ' Asc of the key is 13 for Enter, which matches Keys.Enter. Handled stops the key from
        ' reaching the control, and focus moves forward through tab stops, wrapping at the end.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.SelectNextControl(sender, True, True, True, True)
            Exit Sub
        End If
        ' Control characters such as Backspace pass unchanged, so digit-only fields can still be
        ' edited.
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If sender Is txtDeducteePAN Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        ElseIf sender Is txtDeducteePIN Or sender Is txtDeducteeStd Or sender Is txtDeducteePhone Or sender Is txtDeducteeCellNo Then
            ' Setting the character to Chr(0) and marking the key handled drops any key that is
            ' not a digit.
            If Not Char.IsDigit(e.KeyChar) Then e.KeyChar = Chr(0) : e.Handled = True
        End If
    End Sub

#End Region

End Class
