Imports System.Data.SqlClient
''' <summary>
''' Tools > Employee Mapping Utility: marks an employee of the selected organisation as the same
''' person as an employee of another organisation (EmployeeInfo.MappedTO = that EmployeeID,
''' MappedFlag = 1). The pay structure copies the pay scale from the mapped employee, and a
''' mapped employee is counted once in the head count. Unmapping clears both columns.
''' </summary>
Public Class frmMapEmployee

    ''' <summary>
    ''' Rows of this organisation's current employees, loaded by LoadEmployees in the same order as
    ''' the items of lstEmployees, so a list index is also a row index here.
    ''' </summary>
    Private tblEmployees As DataTable
    ''' <summary>
    ''' Rows of the organisation picked in cboOrganisation, in the same order as lstTargets.
    ''' Clearing lstTargets leaves the old rows here, but no target can then be selected, so btnMap
    ''' stops before using them.
    ''' </summary>
    Private tblTargets As DataTable

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmMapEmployee_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            lblOrganisation.Text = strDeductorName
            ' Map and Unmap are turned off only for a read-only user who is not an administrator.
            btnMap.Enabled = Not (blnReadOnly And Not blnAdminLevel)
            btnUnmap.Enabled = btnMap.Enabled
            CheckDatabaseConnection()
            Dim tblOrganisations As New DataTable
            ' The current organisation is left out of the list, so the targets always belong to
            ' another organisation. The update in MapEmployee also refuses a target in the same
            ' organisation.
            Dim adOrganisations As New SqlDataAdapter("Select DeductorID,(IsNull(FirstName,'')+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As Name From [DeductorInfo] Where DeductorID<>@DeductorId Order By FirstName", cnTpForms)
            adOrganisations.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adOrganisations.Fill(tblOrganisations)
            cboOrganisation.DataSource = tblOrganisations
            cboOrganisation.DisplayMember = "Name"
            cboOrganisation.ValueMember = "DeductorID"
            ' Binding the DataSource can raise SelectedIndexChanged and select the first row.
            ' Setting -1 leaves no organisation chosen, so lstTargets stays empty until the user
            ' picks one.
            cboOrganisation.SelectedIndex = -1
            LoadEmployees()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmMapEmployee - Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the employees of one organisation who have not left: LeavingDate is null, empty or
    ''' only the blank date mask. The self join on MappedTO puts the mapped employee's name in
    ''' MappedName. Without a mapping that column is just the two separating spaces.
    ''' </summary>
    Private Function EmployeeTable(ByVal lngDeductorId As Long) As DataTable
        Dim tblResult As New DataTable
        CheckDatabaseConnection()
        Dim adEmployees As New SqlDataAdapter("Select A.EmployeeID,A.EmpID,(IsNull(A.FirstName,'')+' '+IsNull(A.MiddleName,'')+' '+IsNull(A.LastName,'')) As Name,A.MappedTO,A.MappedFlag," & _
                                              "(IsNull(B.FirstName,'')+' '+IsNull(B.MiddleName,'')+' '+IsNull(B.LastName,'')) As MappedName From [EmployeeInfo] A Left Join [EmployeeInfo] B On A.MappedTO=B.EmployeeID" & _
                                              " Where A.DeductorId=@DeductorId And (A.LeavingDate Is Null Or A.LeavingDate = '' Or A.LeavingDate = '  /  /    ') Order By A.FirstName,A.LastName", cnTpForms)
        adEmployees.SelectCommand.Parameters.AddWithValue("@DeductorId", lngDeductorId)
        adEmployees.Fill(tblResult)
        Return tblResult
    End Function

    Private Sub LoadEmployees()
        tblEmployees = EmployeeTable(intDeductorId)
        lstEmployees.Items.Clear()
        ' Rows go into the list in table order, which keeps the index correspondence that btnMap
        ' and btnUnmap rely on.
        For Each drEmployee As DataRow In tblEmployees.Rows
            ' The mapped name is shown only when MappedTO is set. Each item reads "name (EmpID)",
            ' followed by "  -> mapped name" when the employee is mapped.
            lstEmployees.Items.Add(drEmployee("Name").ToString & " (" & drEmployee("EmpID").ToString & ")" & _
                                   IIf(IsDBNull(drEmployee("MappedTO")), "", "  -> " & drEmployee("MappedName").ToString))
        Next
    End Sub

    Private Sub cboOrganisation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboOrganisation.SelectedIndexChanged
        Try
            lstTargets.Items.Clear()
            ' During binding SelectedValue can still be a DataRowView instead of the DeductorID,
            ' and CLng would fail on it, so those calls return with the target list empty.
            If cboOrganisation.SelectedIndex = -1 OrElse cboOrganisation.SelectedValue Is Nothing OrElse TypeOf cboOrganisation.SelectedValue Is DataRowView Then Exit Sub
            ' The targets come from the same query, so they are current employees only, and each
            ' carries the MappedFlag that btnMap checks.
            tblTargets = EmployeeTable(CLng(cboOrganisation.SelectedValue))
            For Each drTarget As DataRow In tblTargets.Rows
                lstTargets.Items.Add(drTarget("Name").ToString & " (" & drTarget("EmpID").ToString & ")")
            Next
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmMapEmployee - cboOrganisation_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        Try
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If lstEmployees.SelectedIndex = -1 Or lstTargets.SelectedIndex = -1 Then
                MsgBox("Select the employee and the employee of the other organisation to map to.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim drTarget As DataRow = tblTargets.Rows(lstTargets.SelectedIndex)
            ' A mapped employee points at the one counted; mapping to a mapped employee would
            ' leave nobody counted.
            If Not IsDBNull(drTarget("MappedFlag")) AndAlso CInt(drTarget("MappedFlag")) = 1 Then
                MsgBox(drTarget("Name").ToString & " is mapped to another employee. Map to that employee instead.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The Boolean from MapEmployee is ignored. A refused link leaves the data unchanged,
            ' and the reload simply shows it as before.
            MapEmployee(CLng(tblEmployees.Rows(lstEmployees.SelectedIndex)("EmployeeID")), CLng(drTarget("EmployeeID")))
            ' The reload shows the new "->" suffix and refreshes tblEmployees, which keeps list
            ' and rows aligned.
            LoadEmployees()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmMapEmployee - btnMap_Click", True)
        End Try
    End Sub

    Private Sub btnUnmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnmap.Click
        Try
            If lstEmployees.SelectedIndex = -1 Then
                MsgBox("Select the employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' A target of 0 makes MapEmployee clear MappedTO and MappedFlag instead of setting
            ' them.
            MapEmployee(CLng(tblEmployees.Rows(lstEmployees.SelectedIndex)("EmployeeID")), 0)
            LoadEmployees()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmMapEmployee - btnUnmap_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Maps lngEmployeeID of this organisation to lngMappedTo, or unmaps it when lngMappedTo is 0.
    ''' Nobody may map to this employee while it is mapped itself, so such links are refused.
    ''' </summary>
    Friend Function MapEmployee(ByVal lngEmployeeID As Long, ByVal lngMappedTo As Long) As Boolean
        CheckDatabaseConnection()
        If lngMappedTo <> 0 Then
            ' Any employee already pointing at this one blocks the mapping. For example, if B is
            ' mapped to A, mapping A to C finds a count of 1 and returns False, so no chain B -> A
            ' -> C can form.
            sqlCmdTPForms = New SqlCommand("Select Count(*) From [EmployeeInfo] Where MappedTO=@EmployeeID", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", lngEmployeeID)
            If CInt(sqlCmdTPForms.ExecuteScalar) > 0 Then
                MsgBox("Other employees are mapped to this employee. Unmap them first.", MsgBoxStyle.Information)
                Return False
            End If
            ' Only an employee of the current organisation is changed, and only when the target
            ' exists in a different organisation. Otherwise no row is updated, and the function
            ' returns False without a message.
            sqlCmdTPForms = New SqlCommand("Update [EmployeeInfo] Set MappedTO=@MappedTO, MappedFlag=1 Where EmployeeID=@EmployeeID And DeductorId=@DeductorId" & _
                                           " And Exists (Select 1 From [EmployeeInfo] Where EmployeeID=@MappedTO And DeductorId<>@DeductorId)", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@MappedTO", lngMappedTo)
        Else
            ' Unmapping is also limited to the current organisation's employee. An employee that
            ' is not mapped is still matched, so this branch returns True.
            sqlCmdTPForms = New SqlCommand("Update [EmployeeInfo] Set MappedTO=Null, MappedFlag=Null Where EmployeeID=@EmployeeID And DeductorId=@DeductorId", cnTpForms)
        End If
        ' @EmployeeID and @DeductorId are added after the branch has chosen its command, so both
        ' updates get them.
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", lngEmployeeID)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
        ' True only when the update changed at least one row.
        Dim blnDone As Boolean = sqlCmdTPForms.ExecuteNonQuery > 0
        sqlCmdTPForms = Nothing
        Return blnDone
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
