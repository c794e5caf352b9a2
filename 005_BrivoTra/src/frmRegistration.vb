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
                ' frmTPCRN reads the boxes from DefInstance without showing the form.
                m_FormDefInstance.ShowKeys()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal value As frmRegistration)
            m_FormDefInstance = value
        End Set
    End Property

    Private Sub frmRegistration_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ShowKeys()
    End Sub

    ''' <summary>
    ''' The start-up only closes the default instance; the keys are read when they are shown or
    ''' asked for.
    ''' </summary>
    Private Sub ShowKeys()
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
