' Fills the form when it loads. It maximizes the window and, when the colour theme is on, copies
' background images from another form's controls. It then takes the establishment name and address
' from the organisation form. Finally it binds this deductor's employees, with their fund account
' numbers, to the member combo box. Errors are logged, not raised.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    Private Sub frmPFForm10C_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized
            If blnApplyColorTheme = True Then
                Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Me.cmdSave1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Me.cmdPreview1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Me.cmdPrint1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Me.btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Me.cmdClose1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Raised before the combo box is bound so that code reacting to its changes can tell
            ' the load is still under way.
            blnFormLoadInprogress = True
            Me.txtEsttAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            Me.txtEsttAddr2.Text = frmOrganisationIndex.txtAddress2.Text
            ' The three name parts are joined with single spaces, so an empty middle name leaves
            ' two spaces between first and last name.
            Me.txtEsttName.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text

            Dim DaMemberList As New SqlDataAdapter()
            Dim dsMemberList As New DataSet
            Dim dtMemberList As DataTable = New DataTable
            ' The LEFT JOIN keeps employees with no fund details, and their PFID and PFAccountNo
            ' come back NULL. An employee with two distinct account numbers appears twice. If any
            ' first or last name is NULL, the joined display name is NULL too.
            StrSql = "Select A.AssesseeNo,A.EmployeeId,A.DeductorId,A.FirstName + ' ' + ISNULL(A.MiddleName,'') + ' ' + A.LastName, " & _
            " A.DOB,A.LeavingDate,a.JoinDate,A.PhoneNo,A.CellNo ,A.Address1,A.Address2,A.Address3," & _
            " A.City,A.District,A.State,A.PINCode,a.FatherName,B.*" & _
            " From [EmployeeInfo] A LEFT JOIN " & _
            " (Select Distinct EmployeeID As PFID, PFAccountNo From [Employee PFVPF Details]  " & _
            " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B" & _
            " On A.EmployeeId=B.PFID Where A.DeductorId=" & intDeductorId.ToString & "  Order By A.FirstName"

            ' Fill opens the connection itself when it is closed and closes it again afterwards.
            Dim SumCmdMemberList As New SqlDataAdapter(StrSql, cnTpForms)
            SumCmdMemberList.Fill(dsMemberList, "MemberList")
            dtMemberList = dsMemberList.Tables("MemberList")
            Me.cboMemberName.DataSource = dtMemberList
            ' Cleared before DisplayMember is set, so any selection change that setting causes is
            ' not treated as part of the load.
            blnFormLoadInprogress = False
            ' Column 3 is the joined full-name expression, which has no alias, so its name is read
            ' from the filled table.
            Me.cboMemberName.DisplayMember = dtMemberList.Columns(3).ColumnName

        Catch ex As Exception
            LogError(ex.Message, "frmPFForm10C_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
            ' Cleared here as well, so an exception before the earlier reset cannot leave the flag
            ' raised.
            blnFormLoadInprogress = False
        End Try
    End Sub

End Class
