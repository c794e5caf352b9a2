''' <summary>
''' The About box (Help menu, F12, the About pictures of the index screens): product, version,
''' the licence state the start-up left and the signed-in user.
''' </summary>
Public Class frmAbout

    ''' <summary>
    ''' Form instance that DefInstance returns; it is rebuilt once the form is disposed, so the
    ''' About box can be opened again after it is closed.
    ''' </summary>
    Private Shared m_FormDefInstance As frmAbout
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmAbout
        Get
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmAbout
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name inside Get sets the value the getter returns.
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal value As frmAbout)
            m_FormDefInstance = value
        End Set
    End Property

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblProduct.Text = Application.ProductName
        lblVersion.Text = "Version " & Application.ProductVersion
        lblLicense.Text = LicenseStatusText()
        lblUser.Text = "Logged In : " & strLoginUserName
    End Sub

    ''' <summary>
    ''' Both licensed types show LicenseValidUpto as day/month/year, so the last day of March 2025
    ''' reads "31/03/2025". Any type not listed, including ones added later, reads as "Demo
    ''' version".
    ''' </summary>
    Friend Shared Function LicenseStatusText() As String
        Select Case LicenseType
            Case TPFormMain.License_Type.LIC_VER, TPFormMain.License_Type.LIC_MULTICO_VER
                Return "Licensed version, valid up to " & Format(LicenseValidUpto, "dd/MM/yyyy")
            Case TPFormMain.License_Type.LIC_FREE
                Return "Free version"
            Case TPFormMain.License_Type.DEMO_EXPIRED
                Return "Demo version (expired)"
            Case Else
                Return "Demo version"
        End Select
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
