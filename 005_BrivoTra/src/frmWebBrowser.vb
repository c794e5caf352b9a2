''' <summary>
''' The embedded browser that the PF links open (the EPFO portal): callers show the form and call
''' WebBrowser1.Navigate. It shows the page it is given and the address; the address box can be
''' changed and opened again.
''' </summary>
Public Class frmWebBrowser

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        If e.Url IsNot Nothing Then txtAddress.Text = e.Url.ToString
        lblStatus.Text = "Opening..."
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If e.Url IsNot Nothing Then txtAddress.Text = e.Url.ToString
        lblStatus.Text = ""
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        If Trim(txtAddress.Text) = "" Then Exit Sub
        WebBrowser1.Navigate(Trim(txtAddress.Text))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
