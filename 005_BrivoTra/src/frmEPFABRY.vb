''' <summary>
''' Form whose two link labels each open a PDF document in the system's default viewer when clicked.
''' </summary>
Public Class frmEPFABRY

    Private Sub lnkHowToAvailBenefitABRY_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHowToAvailBenefitABRY.LinkClicked
        ' Any error while launching the document is swallowed, so a failed click simply does
        ' nothing.
        On Error Resume Next
        System.Diagnostics.Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Abry/ABRY_Scheme_Guidelines_31122020.pdf")
    End Sub

    Private Sub lnkABRYProcessFlow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkABRYProcessFlow.LinkClicked
        On Error Resume Next
        ' Same suppressed-error launch as the first link, opening the process-flow document
        ' instead.
        System.Diagnostics.Process.Start("https://products.example/Temp/ABRY%20Process%20Flow.pdf")
    End Sub

    Private Sub frmEPFABRY_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
