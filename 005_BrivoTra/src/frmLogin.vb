Imports System.Data.SqlClient
''' <summary>
''' The sign-in dialog of the start-up. It checks the user against [Login Details], sets
''' strLoginUserName and fills PermittedOrganisations and PermittedBranch for the screens that
''' read them. Cancelling ends the program.
''' </summary>
Public Class frmLogin

    Private Shared m_FormDefInstance As frmLogin
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmLogin
        Get
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmLogin
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal value As frmLogin)
            m_FormDefInstance = value
        End Set
    End Property

    Private blnLoggedIn As Boolean
    Private blnShown As Boolean

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        blnShown = True
        blnLoggedIn = False
        txtUserID.Text = ""
        txtPassword.Text = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If Trim(txtUserID.Text) = "" Then
                MsgBox("Enter the User ID.", MsgBoxStyle.Information)
                txtUserID.Focus()
                Exit Sub
            End If
            If Not CheckLogin(Trim(txtUserID.Text), txtPassword.Text) Then
                MsgBox("Invalid User ID or Password.", MsgBoxStyle.Information)
                txtPassword.Text = ""
                txtPassword.Focus()
                Exit Sub
            End If
            strLoginUserName = Trim(txtUserID.Text)
            LoadPermissions(strLoginUserName)
            blnLoggedIn = True
            Me.Close()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmLogin - btnOK_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' User IDs match without regard to case, as the permission tables are read; the password
    ''' must match exactly. The built-in admin user has no row until one is saved in User
    ''' Management, and until then it signs in with a blank password.
    ''' </summary>
    Friend Function CheckLogin(ByVal strUserID As String, ByVal strPassword As String) As Boolean
        Dim blnUserFound As Boolean = False
        CheckDatabaseConnection()
        Dim cmdLogin As New SqlCommand("Select Password From [Login Details] Where Upper(UserID)=@UserID", cnTpForms)
        cmdLogin.Parameters.AddWithValue("@UserID", UCase(strUserID))
        Using rdrLogin As SqlDataReader = cmdLogin.ExecuteReader
            While rdrLogin.Read
                blnUserFound = True
                If CStr(IIf(IsDBNull(rdrLogin(0)), "", rdrLogin(0))) = strPassword Then Return True
            End While
        End Using
        Return (Not blnUserFound) And UCase(strUserID) = "ADMIN" And strPassword = ""
    End Function

    ''' <summary>
    ''' The rows of the previous user are cleared first; the tables keep their names, which the
    ''' readers use (PermittedOrganisations.Tables("PermittedOrganisations"), PermittedBranch.Tables(0)).
    ''' </summary>
    Friend Sub LoadPermissions(ByVal strUserID As String)
        Dim adPermitted As SqlDataAdapter
        PermittedOrganisations.Clear()
        PermittedBranch.Clear()
        CheckDatabaseConnection()
        adPermitted = New SqlDataAdapter("Select DeductorAssesseeNo,AccessLevel From [User Permissions] Where Upper(UserID)=@UserID", cnTpForms)
        adPermitted.SelectCommand.Parameters.AddWithValue("@UserID", UCase(strUserID))
        adPermitted.Fill(PermittedOrganisations, "PermittedOrganisations")
        adPermitted = New SqlDataAdapter("Select DeductorAssesseeNo,Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName", cnTpForms)
        adPermitted.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strUserID))
        adPermitted.Fill(PermittedBranch, "PermittedBranch")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing the shown dialog without a successful sign-in ends the program. The start-up
        ' also closes a default instance that was never shown; that one ends nothing.
        If blnShown And Not blnLoggedIn Then End
    End Sub
End Class
