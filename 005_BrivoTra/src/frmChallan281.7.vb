Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the government's tax payment page inside frmWebBrowser, as the other portal links do,
    ''' for the challan on screen. A challan needs a TAN and an amount to be paid; without them
    ''' nothing opens. The payment itself is made on that page.
    ''' </summary>
    Private Sub EPayment()
        If Trim(txtTan.Text) = "" Then
            MsgBox("Give the TAN of the deductor to pay this challan online.", MsgBoxStyle.Information)
            txtTan.Focus()
            Exit Sub
        End If
        If Val(txtTotalPayment.Text) <= 0 Then
            MsgBox("Give the amount of this challan to pay it online.", MsgBoxStyle.Information)
            Exit Sub
        End If
        frmWebBrowser.Show()
        frmWebBrowser.BringToFront()
        frmWebBrowser.WebBrowser1.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/e-pay-tax-prelogin/user-details")
    End Sub

End Class
