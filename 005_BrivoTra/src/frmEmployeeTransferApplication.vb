Imports System.Data.SqlClient
''' <summary>
''' Tools > Employee Management: moves an employee of the selected organisation to another
''' branch, department, designation or class/level from a date. The employee's master row is
''' changed and the move is logged in [Employee Transfer Log] (TransferEvent 1 to 4, as the
''' MIS transfer reports read it).
''' </summary>
Public Class frmEmployeeTransferApplication

    ''' <summary>
    ''' The TransferEvent numbers of the log, the EmployeeInfo column each one changes and the
    ''' query of the organisation's values for it.
    ''' </summary>
    Friend Shared Function TransferColumn(ByVal intEvent As Integer) As String
        ' Maps the transfer event number (the type combo's index plus one) to the EmployeeInfo
        ' column it changes: 1 Branch, 2 Department, 3 Designation, 4 Class. The order must stay
        ' the same as the four items Load adds to cboTransferType.
        Select Case intEvent
            Case 1 : Return "Branch"
            Case 2 : Return "Department"
            Case 3 : Return "Designation"
            Case 4 : Return "Class"
        End Select
        ' Any other number gives an empty name, and ApplyTransfer then exits without touching the
        ' database.
        Return ""
    End Function

    ''' <summary>
    ''' Returns the query for the values an employee can be moved to under each event, always
    ''' filtered by the organisation number. For branches, the main branch list and the sub-branch
    ''' list are merged, and Union also drops names that appear in both.
    ''' </summary>
    Private Shared Function ValueListSql(ByVal intEvent As Integer) As String
        Select Case intEvent
            Case 1 : Return "Select BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo Union Select BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=@DeductorAssesseeNo"
            Case 2 : Return "Select Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By Departmentname"
            Case 3 : Return "Select Designation From [Employee Designation Info] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By Designation"
            Case 4 : Return "Select ClassName From [Employee Class Info] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By ClassName"
        End Select
        ' An event outside 1 to 4 gives no query; the callers only pass 1 to 4, since the event
        ' comes from a four-item combo.
        Return ""
    End Function

    ''' <summary>
    ''' Holds the organisation's employees who have not left, bound to cboEmployee. Each row also
    ''' carries the employee's current branch, department, designation and class, which are shown as
    ''' the current value and are updated in place after a transfer.
    ''' </summary>
    Private tblEmployees As DataTable

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmEmployeeTransferApplication_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            lblOrganisation.Text = strDeductorName
            cboTransferType.Items.Clear()
            cboTransferType.Items.AddRange(New Object() {"Branch", "Department", "Designation", "Class / Level"})
            dtpTransferDate.Value = Today
            ' Apply is disabled only for a read-only user who is not an admin.
            btnApply.Enabled = Not (blnReadOnly And Not blnAdminLevel)
            CheckDatabaseConnection()
            tblEmployees = New DataTable
            ' An employee counts as not having left when LeavingDate is null, empty or only the
            ' pattern of slashes and spaces. Name joins the three parts with single spaces even
            ' when a part is blank, so a missing middle name leaves two spaces.
            Dim adEmployees As New SqlDataAdapter("Select EmployeeID,EmpID,(IsNull(FirstName,'')+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As Name,Branch,Department,Designation,Class From [EmployeeInfo]" & _
                                                  " Where DeductorId=@DeductorId And (LeavingDate Is Null Or LeavingDate = '' Or LeavingDate = '  /  /    ') Order By FirstName,LastName", cnTpForms)
            adEmployees.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adEmployees.Fill(tblEmployees)
            ' This is a DataTable expression column, computed from the row. For example, FirstName
            ' "A", no middle name, LastName "B" and EmpID "E7" show as "A  B (E7)".
            tblEmployees.Columns.Add("Display", GetType(String), "Name + ' (' + IsNull(EmpID,'') + ')'")
            cboEmployee.DataSource = tblEmployees
            cboEmployee.DisplayMember = "Display"
            cboEmployee.ValueMember = "EmployeeID"
            ' Starts with no employee selected, so the current value stays empty until one is
            ' picked.
            cboEmployee.SelectedIndex = -1
            ' Changing from the cleared state to index 0 raises SelectedIndexChanged, which fills
            ' the branch list.
            cboTransferType.SelectedIndex = 0
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmEmployeeTransferApplication - Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both combos. A new transfer type reloads the list of new values, and a change in
    ''' either combo refreshes the current value shown.
    ''' </summary>
    Private Sub cboTransferType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTransferType.SelectedIndexChanged, cboEmployee.SelectedIndexChanged
        Try
            ' Binding cboEmployee during Load raises this before a type is chosen; this exit
            ' covers that case.
            If cboTransferType.SelectedIndex = -1 Then Exit Sub
            ' Index 0 to 3 becomes event 1 to 4.
            Dim intEvent As Integer = cboTransferType.SelectedIndex + 1
            ' The value list depends only on the type, so it is reloaded only when the type combo
            ' raised the event.
            If sender Is cboTransferType Then
                cboNewValue.Items.Clear()
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(ValueListSql(intEvent), cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                Using rdrValues As SqlDataReader = sqlCmdTPForms.ExecuteReader
                    While rdrValues.Read
                        ' Null and blank names are left out of the list.
                        If Not IsDBNull(rdrValues(0)) AndAlso Trim(rdrValues(0).ToString) <> "" Then cboNewValue.Items.Add(rdrValues(0).ToString)
                    End While
                End Using
                sqlCmdTPForms = Nothing
            End If
            ' Reads the event's column from the selected employee's row. For example, type
            ' "Department" (index 1, event 2) shows that row's Department.
            If cboEmployee.SelectedIndex <> -1 And cboEmployee.SelectedItem IsNot Nothing Then
                txtCurrentValue.Text = CType(cboEmployee.SelectedItem, DataRowView)(TransferColumn(intEvent)).ToString
            Else
                txtCurrentValue.Text = ""
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmEmployeeTransferApplication - cboTransferType_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            ' 0 means no organisation is selected.
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboEmployee.SelectedIndex = -1 Then
                MsgBox("Select the employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(cboNewValue.Text) = "" Then
                MsgBox("Select where the employee is transferred.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The comparison ignores case and surrounding spaces, so "sales " against "Sales"
            ' counts as the same place and nothing is saved.
            If UCase(Trim(cboNewValue.Text)) = UCase(Trim(txtCurrentValue.Text)) Then
                MsgBox("The employee is already there.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim intEvent As Integer = cboTransferType.SelectedIndex + 1
            ' The old value logged is the current value shown, which came from the loaded row.
            ApplyTransfer(CLng(cboEmployee.SelectedValue), intEvent, txtCurrentValue.Text, Trim(cboNewValue.Text), dtpTransferDate.Value.Date)
            ' The bound row is updated only after ApplyTransfer returns, so if the save throws,
            ' the row keeps its old value. Switching type or employee then shows the new value
            ' without a reload.
            CType(cboEmployee.SelectedItem, DataRowView)(TransferColumn(intEvent)) = Trim(cboNewValue.Text)
            txtCurrentValue.Text = Trim(cboNewValue.Text)
            MsgBox("Transfer saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmEmployeeTransferApplication - btnApply_Click", True)
        End Try
    End Sub

    Friend Sub ApplyTransfer(ByVal lngEmployeeID As Long, ByVal intEvent As Integer, ByVal strFrom As String, ByVal strTo As String, ByVal dtTransfer As Date)
        Dim strColumn As String = TransferColumn(intEvent)
        If strColumn = "" Then Exit Sub
        CheckDatabaseConnection()
        ' The column name comes from the fixed list above, never from the user.
        sqlCmdTPForms = New SqlCommand("Update [EmployeeInfo] Set [" & strColumn & "]=@NewValue Where EmployeeID=@EmployeeID And DeductorId=@DeductorId" & vbCrLf & _
                                       "Insert Into [Employee Transfer Log] (DeductorAssesseeNo,EmployeeID,TransferEvent,OriginalEvent,ChangedEvent,TrnsferDate,UserID)" & _
                                       " Values (@DeductorAssesseeNo,@EmployeeID,@TransferEvent,@OriginalEvent,@NewValue,@TransferDate,@UserID)", cnTpForms)
        With sqlCmdTPForms.Parameters
            .AddWithValue("@NewValue", strTo)
            .AddWithValue("@EmployeeID", lngEmployeeID)
            .AddWithValue("@DeductorId", intDeductorId)
            .AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' The event number goes into TransferEvent, and the old text goes into OriginalEvent.
            .AddWithValue("@TransferEvent", intEvent)
            .AddWithValue("@OriginalEvent", strFrom)
            .AddWithValue("@TransferDate", dtTransfer)
            .AddWithValue("@UserID", strLoginUserName)
        End With
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
