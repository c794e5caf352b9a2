' A links panel form whose clicks either bring up other forms of the application or open documents
' and web pages outside it. On load, it may borrow a background image from another form when the
' colour theme flag is on. Form targets use their default instances: a form is shown only if it is
' not already visible, and is always raised to the front. Most address links go to the shell
' through Process.Start, while the upload link loads its page into the browser control of
' frmWebBrowser. The link handlers use On Error Resume Next, so a failed launch does nothing
' visible.
Imports System.IO.File
Public Class frmCommonlinks

    Private Sub frmCommonlinks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The theme is applied only when the shared flag is True. The image comes from Button5 on
        ' the default instance of frmAttaindenceRegForm, and reading that reference creates that
        ' form's instance if none exists yet.
        If TPFormMain.blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        End If
    End Sub

    Private Sub lblGenerateECR_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblGenerateECR.LinkClicked
        ' If the form is already open, it is only raised, so its current state is kept. If it is
        ' hidden, it is shown first and then raised.
        If frmPFEReturnNew.Visible = True Then
            frmPFEReturnNew.BringToFront()
        Else
            frmPFEReturnNew.Show()
            frmPFEReturnNew.BringToFront()
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' If the shell cannot open the address, the error is dropped and the click simply has no
        ' effect.
        On Error Resume Next
        Process.Start("http://esewa.epfoservices.in/")
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Process.Start("http://epfoservices.in/epfo/member_balance/member_balance_office_select.php")
    End Sub

    Private Sub LinkLabel3_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Process.Start("http://epfoservices.in/homepage_claim_status_new.php")
    End Sub

    Private Sub LinkLabel4_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Process.Start("http://59.180.233.229/estt_search/est_search.php")
    End Sub

    Private Sub LinkLabel5_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Process.Start("http://www.epfindia.gov.in/bankmstr.asp")
    End Sub

    Public Sub lnkUpload_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUpload.LinkClicked
        ' Error suppression covers all three steps, so Navigate still runs even if Show or
        ' BringToFront fails.
        On Error Resume Next
        frmWebBrowser.Show()
        frmWebBrowser.BringToFront()
        ' The page opens inside the WebBrowser1 control rather than in the system browser, which
        ' keeps the session within the application's own window.
        frmWebBrowser.WebBrowser1.Navigate("https://unifiedportal-emp.epfindia.gov.in/epfo/")
    End Sub

    Private Sub lnkUserManual_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUserManual.LinkClicked
        On Error Resume Next
        ' The shell opens the document in whatever program the system has registered for the
        ' address.
        Process.Start("https://products.vendor.example/Temp/EnterPrize/UserManual_UAN2.0.pdf")
    End Sub

    Private Sub lnkIntroduction_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkIntroduction.LinkClicked
        On Error Resume Next
        Process.Start("https://products.vendor.example/Temp/EnterPrize/Introduction_ECR2.0.pdf")
    End Sub

    Private Sub lnkFAQECR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFAQECR.LinkClicked
        On Error Resume Next
        Process.Start("https://products.vendor.example/Temp/EnterPrize/FAQs_ECR2.0.pdf")
    End Sub

    Private Sub lnkFAQUAN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFAQUAN.LinkClicked
        On Error Resume Next
        Process.Start("https://products.vendor.example/Temp/EnterPrize/FAQs_UAN2.0.pdf")
    End Sub

    Private Sub lnkProcessFlow_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkProcessFlow.LinkClicked
        On Error Resume Next
        Process.Start("http://epfindia.com/site_docs/PDFs/EPFOUnifiedPortal/ProcessFlow_ECR2.0.pdf")
    End Sub

    Private Sub lnkBulkFileGeneration_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkBulkFileGeneration.LinkClicked

        ' Unlike the link handlers, this one does not suppress errors, so a failure while showing
        ' frmPFFileCreation reaches the caller.
        If frmPFFileCreation.Visible = True Then
            frmPFFileCreation.BringToFront()
        Else
            frmPFFileCreation.Show()
            frmPFFileCreation.BringToFront()
        End If

    End Sub

    Private Sub lnkFileFormatECR2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFileFormatECR2.LinkClicked
        On Error Resume Next
        Process.Start("https://products.vendor.example/Temp/EnterPrize/ECR_HELP_FILE.pdf")
    End Sub

    Private Sub lnkFileFormatBulkEmployeeRegistration_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFileFormatBulkEmployeeRegistration.LinkClicked
        On Error Resume Next
        Process.Start("https://products.vendor.example/Temp/EnterPrize/BulkMemberRegistration.pdf")
    End Sub

    Private Sub lnkHowToAvailBenefitPMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHowToAvailBenefitPMGKY.LinkClicked
        ' This handler and the three below it each open one document through the shell and ignore
        ' any launch error in the same way.
        On Error Resume Next
        Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/ECR_PMGKY.pdf")
    End Sub

    Private Sub lnkSchemePMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSchemePMGKY.LinkClicked
        On Error Resume Next
        Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/SchemeCOVID_24_10042020.pdf")
    End Sub

    Private Sub lnkPressRelease_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPressRelease.LinkClicked
        On Error Resume Next
        Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/PR_PMGKY.pdf")
    End Sub

    Private Sub lnkFAQPMGKY_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFAQPMGKY.LinkClicked
        On Error Resume Next
        Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/Circulars/Y2020-2021/FAQonSchemefor3months.pdf")
    End Sub
End Class
