''' <summary>
''' Each of the form's four link labels opens a fixed PDF address through Process.Start, which hands
''' it to the system's default handler. The handlers share no state and need no call order.
''' </summary>
Public Class frmEPFPMGKY

    Private Sub lnkHowToAvailBenefitPMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHowToAvailBenefitPMGKY.LinkClicked
        ' With On Error Resume Next, an exception from Process.Start, such as when no handler is
        ' registered, is swallowed and the click simply does nothing.
        On Error Resume Next
        System.Diagnostics.Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/ECR_PMGKY.pdf")
    End Sub

    Private Sub lnkSchemePMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSchemePMGKY.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/SchemeCOVID_24_10042020.pdf")
    End Sub

    Private Sub lnkPressRelease_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPressRelease.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/PR_PMGKY.pdf")
    End Sub

    Private Sub lnkFAQPMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFAQPMGKY.LinkClicked
        ' This uses the same error handling as the other links, so each link fails independently.
        On Error Resume Next
        System.Diagnostics.Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/FAQonSchemefor3months.pdf")
    End Sub

    Private Sub frmEPFPMGKY_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
