''' <summary>
''' Shows a trial-version notice with clickable web and email links, and closes on OK or Escape.
''' Load turns part of each label's text into a link that carries a URL or mailto target, and each
''' click handler passes that target to the shell.
''' </summary>
Public Class frmTrialVersion


#Region "Default Instance"

    Private Shared m_FormDefInstance As frmTrialVersion
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Builds a new form whenever none exists or the last one was disposed, so callers can reopen
    ''' it after closing.
    ''' </summary>
    Public Shared Property DefInstance() As frmTrialVersion
        Get
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmTrialVersion()
                m_InitializingDefInstance = False
            End If
            Return m_FormDefInstance
        End Get
        Set(ByVal value As frmTrialVersion)
            ' Replaces the shared instance without disposing the old one.
            m_FormDefInstance = value
        End Set
    End Property

#End Region


    Public Sub New()
        InitializeComponent()
        ttTrialVersion.SetToolTip(Me.lnklabWeb, "www.northwind.example")
        ttTrialVersion.SetToolTip(Me.lnklabSupportEmail, "support@northwind.example")
        ttTrialVersion.SetToolTip(Me.lnklabSalesEmail, "sales@northwind.example")
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        Me.Close()
    End Sub


    Private Sub frmTrialVersion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmTrialVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Links.Add(start, length, data) makes characters 22 through 28 of the label text
        ' clickable, so the link only works if the label text places the address at that position.
        Me.lnklabWeb.Links.Add(22, 7, "http://www.northwind.example")
        ' Characters 10 through 23 become the link; the sales label below uses 10 through 21.
        Me.lnklabSupportEmail.Links.Add(10, 14, "mailto:support@northwind.example")
        Me.lnklabSalesEmail.Links.Add(10, 12, "mailto:sales@northwind.example")
    End Sub

    Private Sub lnklabWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklabWeb.LinkClicked
        Dim link As Windows.Forms.LinkLabel.Link = e.Link
        ' Process.Start hands the link target to the system's default browser or mail program.
        System.Diagnostics.Process.Start(link.LinkData)
    End Sub

    Private Sub lnklabSupportEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklabSupportEmail.LinkClicked
        Dim link As Windows.Forms.LinkLabel.Link = e.Link
        System.Diagnostics.Process.Start(link.LinkData)
    End Sub

    Private Sub lnklabSalesEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklabSalesEmail.LinkClicked
        Dim link As Windows.Forms.LinkLabel.Link = e.Link
        System.Diagnostics.Process.Start(link.LinkData)
    End Sub

End Class
