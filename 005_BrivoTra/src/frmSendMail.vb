Imports System.Data.SqlClient
Imports System.Net.Mail
''' <summary>
''' Tools > Send Mail: writes one mail (subject, text, an optional attachment) to the chosen
''' employees of the selected organisation and sends it to each of them through the
''' organisation's default SMTP account or Outlook (Settings > Mail Settings), as the payslip mail does.
''' </summary>
Public Class frmSendMail

    ''' <summary>
    ''' The form always opens inside the main MDI window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Fills the checklist with the selected organisation's employees that have a non-blank e-mail,
    ''' ordered by first and last name. With no organisation (intDeductorAssesseeNo 0) the list
    ''' stays empty and the label asks for one. The organisation is tested by intDeductorAssesseeNo
    ''' but employees are filtered by intDeductorId.
    ''' </summary>
    Private Sub frmSendMail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            lstEmployees.Items.Clear()
            If intDeductorAssesseeNo = 0 Then
                lblOrganisation.Text = "Select Company / Organisation"
                Exit Sub
            End If
            lblOrganisation.Text = strDeductorName
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Select FirstName,MiddleName,LastName,EMail From [EmployeeInfo] Where DeductorId=@DeductorId And EMail Is Not Null And EMail <> '' Order By FirstName,LastName", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            Using rdrEmployee As SqlDataReader = sqlCmdTPForms.ExecuteReader
                While rdrEmployee.Read
                    ' Each entry is "First Middle Last <address>". A blank middle name leaves two
                    ' spaces that Replace folds to one, e.g. "A", "", "B" gives "A  B" and then "A
                    ' B". The trimmed address sits in angle brackets, where EntryAddress reads it
                    ' back when sending.
                    lstEmployees.Items.Add(Trim(Replace(rdrEmployee("FirstName").ToString & " " & rdrEmployee("MiddleName").ToString & " " & rdrEmployee("LastName").ToString, "  ", " ")) & " <" & Trim(rdrEmployee("EMail").ToString) & ">")
                End While
            End Using
            sqlCmdTPForms = Nothing
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmSendMail - Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or clears every entry to match the box; single ticks changed afterwards stay until the
    ''' box changes again.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAll.CheckedChanged
        For i As Integer = 0 To lstEmployees.Items.Count - 1
            lstEmployees.SetItemChecked(i, chkSelectAll.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Only the path is kept here; whether the file still exists is checked when Send is clicked.
    ''' </summary>
    Private Sub lnkAttachment_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAttachment.LinkClicked
        Dim dlgOpen As New OpenFileDialog
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then txtAttachment.Text = dlgOpen.FileName
    End Sub

    ''' <summary>
    ''' The address is the text between the angle brackets of a list entry.
    ''' </summary>
    Friend Shared Function EntryAddress(ByVal strEntry As String) As String
        Dim intStart As Integer = InStrRev(strEntry, "<")
        If intStart = 0 Then Return Trim(strEntry)
        Return Trim(Mid(strEntry, intStart + 1).TrimEnd(">"c))
    End Function

    ''' <summary>
    ''' Checks run in order: organisation, at least one ticked employee, a non-blank subject, and an
    ''' existing attachment when a path is given. The message text may be empty.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            If lstEmployees.CheckedItems.Count = 0 Then
                MsgBox("Select the employee(s) to send the mail to.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(txtSubject.Text) = "" Then
                MsgBox("Enter the subject.", MsgBoxStyle.Information)
                txtSubject.Focus()
                Exit Sub
            End If
            If txtAttachment.Text <> "" AndAlso Not IO.File.Exists(txtAttachment.Text) Then
                MsgBox("The attachment is not found.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim lstAddresses As New List(Of String)
            For Each objEntry As Object In lstEmployees.CheckedItems
                lstAddresses.Add(EntryAddress(objEntry.ToString))
            Next
            ' SendToAll shows its own message and returns -1 when no mail account is defined, so
            ' no count is shown then.
            Dim intSent As Integer = SendToAll(lstAddresses, txtSubject.Text, txtMessage.Text, txtAttachment.Text)
            ' Example: 5 ticked, one SMTP send fails, so "Mail sent to 4 of 5 employee(s).". On
            ' the Outlook path the count is the number of calls that returned True.
            If intSent >= 0 Then MsgBox("Mail sent to " & intSent.ToString & " of " & lstAddresses.Count.ToString & " employee(s).", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmSendMail - btnSend_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sends one message per address and returns how many went; -1 when the organisation has no
    ''' default mail account. A failed address is logged and the others are still sent.
    ''' </summary>
    Friend Function SendToAll(ByVal lstAddresses As List(Of String), ByVal strSubject As String, ByVal strBody As String, ByVal strAttachment As String) As Integer
        ' The settings start blank, so when no default account row exists, host and sender stay
        ' empty and the check below stops the send.
        Dim strHost As String = "", strPort As String = "", strConnectionType As String = ""
        Dim strUser As String = "", strPassword As String = "", strSender As String = "", strCC As String = ""
        CheckDatabaseConnection()
        ' The SMTP columns exist only once Mail Settings (or the payment details screen) made them.
        CreateMailSettingTable()
        ' Only the row marked DefaultAccount=1 is read; should several match, the first row the
        ' reader returns is used.
        sqlCmdTPForms = New SqlCommand("Select HostName,UserName,Password,MailAddress,SmtpPort,ConnectionType,SMTPCC From [Deductor E-Mail Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And DefaultAccount=1", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        Using rdrMail As SqlDataReader = sqlCmdTPForms.ExecuteReader
            If rdrMail.Read Then
                strHost = rdrMail("HostName").ToString
                strUser = rdrMail("UserName").ToString
                strPassword = rdrMail("Password").ToString
                strSender = rdrMail("MailAddress").ToString
                strPort = rdrMail("SmtpPort").ToString
                strConnectionType = rdrMail("ConnectionType").ToString
                strCC = rdrMail("SMTPCC").ToString
            End If
        End Using
        ' Mail Settings' Outlook option (SendMailOption 2) sends through Outlook, as the payslip mail does.
        sqlCmdTPForms = New SqlCommand("Select SendMailOption From MailSetting Where DeductorID=@DeductorID", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        ' With no MailSetting row ExecuteScalar gives Nothing, Convert.ToString turns it into ""
        ' and Val into 0, so SMTP is used. Only the value 2 selects Outlook.
        Dim blnOutlook As Boolean = (Val(Convert.ToString(sqlCmdTPForms.ExecuteScalar)) = 2)
        sqlCmdTPForms = Nothing
        ' SMTP needs both host and sender; Outlook needs only the sender. Example: Outlook chosen,
        ' host blank, sender set, so sending goes on.
        If (strHost = "" And Not blnOutlook) Or strSender = "" Then
            MsgBox("Define the mail account of the organisation in Settings > Mail Settings.", MsgBoxStyle.Information)
            Return -1
        End If
        Dim intSent As Integer = 0
        If blnOutlook Then
            For Each strAddress As String In lstAddresses
                ' Each address is handed to the payment structure form's SendEmailFromOutlook with
                ' the account's CC and sender, and counted when it returns True. With no
                ' attachment the file name passed is GetFileName(""), which is "".
                If frmDeductorWiseEmployeepaymentStructure.SendEmailFromOutlook(strSubject, strBody, strAddress, strCC, strAttachment, IO.Path.GetFileName(strAttachment), strSender, False) Then intSent += 1
            Next
            Return intSent
        End If
        Dim smtpMail As SmtpClient
        ' A positive port from the settings is used, e.g. Val("587") gives 587. A blank or
        ' non-numeric port gives 0, which leaves SmtpClient's default port.
        If Val(strPort) > 0 Then
            smtpMail = New SmtpClient(strHost, CInt(Val(strPort)))
        Else
            smtpMail = New SmtpClient(strHost)
        End If
        ' The account's own user name and password are sent instead of the Windows user's
        ' credentials.
        smtpMail.UseDefaultCredentials = False
        smtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
        smtpMail.Credentials = New System.Net.NetworkCredential(strUser, strPassword)
        ' Both "SSL" and "TLS" turn on EnableSsl; any other value, blank included, sends without
        ' it.
        smtpMail.EnableSsl = (strConnectionType = "SSL" Or strConnectionType = "TLS")
        ' One message per address, so recipients do not see each other. Each send has its own Try:
        ' a failure is logged with its address and the loop goes on, and intSent counts only sends
        ' that returned.
        For Each strAddress As String In lstAddresses
            Try
                ' Using disposes each message, and with it the attachment it opened, before the
                ' next address; the attachment file is opened afresh for every message.
                Using msgMail As New MailMessage()
                    msgMail.From = New MailAddress(strSender)
                    msgMail.To.Add(strAddress)
                    ' The account's CC address goes on every message, so it receives one copy per
                    ' employee.
                    If strCC <> "" Then msgMail.CC.Add(strCC)
                    msgMail.Subject = strSubject
                    msgMail.Body = strBody
                    If strAttachment <> "" Then msgMail.Attachments.Add(New Attachment(strAttachment))
                    smtpMail.Send(msgMail)
                End Using
                intSent += 1
            Catch ex As Exception
                Errors.LogError(strAddress & " - " & ex.Message, "frmSendMail - SendToAll", True)
            End Try
        Next
        ' The client is disposed only after the loop, since one connection setup serves all
        ' addresses.
        smtpMail.Dispose()
        Return intSent
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
