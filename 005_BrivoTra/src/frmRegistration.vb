''' <summary>
''' Shows the site key of this computer and the name of the licence server computer, which
''' frmTPCRN sends with a licence request. It registers nothing itself.
''' </summary>
Public Class frmRegistration

    Private Shared m_FormDefInstance As frmRegistration
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmRegistration
        Get
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmRegistration
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal value As frmRegistration)
            m_FormDefInstance = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' The boxes are filled at construction, because frmTPCRN reads them from DefInstance
        ' without showing the form.
        txtSiteKeyServerPCName.Text = IIf(LicenseMachineName = "", Environment.MachineName, LicenseMachineName)
        Try
            txtSiteKey.Text = PrideTor.LicenseKey.GetServerBoundSiteKey()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
