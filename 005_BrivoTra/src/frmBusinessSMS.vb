''' <summary>
''' Sends one message to the numbers the index screens put into AxBsSendSMS1.PhoneNos
''' (comma-separated), through the SMS control that the form hosts.
''' </summary>
Public Class frmBusinessSMS

    ''' <summary>
    ''' The form is kept as one shared instance and reused. Once a closed form has been disposed,
    ''' DefInstance builds a new one, so callers can always go through DefInstance.
    ''' </summary>
    Private Shared m_FormDefInstance As frmBusinessSMS
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmBusinessSMS
        Get
            ' A disposed form cannot be shown again, so a fresh form is created. Otherwise the
            ' same form comes back, with whatever is still typed in its boxes.
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmBusinessSMS
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal value As frmBusinessSMS)
            m_FormDefInstance = value
        End Set
    End Property

    Private Sub frmBusinessSMS_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' The callers set PhoneNos and then Show the form, so the list is read each time it comes
        ' to the front.
        txtPhoneNos.Text = AxBsSendSMS1.PhoneNos
    End Sub

    Private Sub txtMessage_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMessage.TextChanged
        ' Len counts every character, and a line break counts as two (CR and LF). An empty box
        ' gives "0 character(s)".
        lblCharCount.Text = Len(txtMessage.Text).ToString & " character(s)"
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            ' Only a blank list is refused here. The numbers themselves are passed on unchecked,
            ' as the comma-separated text in the box.
            If Trim(txtPhoneNos.Text) = "" Then
                MsgBox("Invalid Phone No(s).", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(txtMessage.Text) = "" Then
                MsgBox("Enter the message.", MsgBoxStyle.Information)
                txtMessage.Focus()
                Exit Sub
            End If
            ' The Finally block puts the cursor back on every way out, including the Exit Sub
            ' after a failed login.
            Me.Cursor = Cursors.WaitCursor
            AxBsSendSMS1.UserID = txtUserID.Text
            AxBsSendSMS1.Password = txtPassword.Text
            ' The text in the box is written back into the control, so edits made in txtPhoneNos
            ' are the numbers sent, and they are also what Activated shows the next time the form
            ' comes to the front.
            AxBsSendSMS1.PhoneNos = txtPhoneNos.Text
            AxBsSendSMS1.MsgText = txtMessage.Text
            ' Login is called before SubmitSMS. A failed login stops here, before anything is
            ' submitted.
            If Not AxBsSendSMS1.Login() Then
                MsgBox("SMS login failed. Check the User ID and Password.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If AxBsSendSMS1.SubmitSMS() Then
                MsgBox("Message sent.", MsgBoxStyle.Information)
            Else
                MsgBox("Message not sent.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmBusinessSMS - btnSend_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
