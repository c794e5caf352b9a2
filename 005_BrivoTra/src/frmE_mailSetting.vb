Imports System.Data.SqlClient
''' <summary>
''' Settings > Mail Settings: the mail account of the selected organisation that the payslip mail
''' uses. The SMTP account goes to [Deductor E-Mail Details] as its default account, the payslip
''' message to [Deductor Mail Message] (MailType 'Pay Slip'), and the send option with sender, CC
''' and message to MailSetting, the three places the payment details screen reads.
''' </summary>
Public Class frmE_mailSetting

    ''' <summary>
    ''' The account pattern under which this screen keeps its SMTP row. The save deletes and
    ''' re-inserts the row with this pattern, so saving again replaces the row instead of adding
    ''' another.
    ''' </summary>
    Private Const DEFAULT_PATTERN As String = "Default Pattern"

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmE_mailSetting_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' The list is cleared before AddRange so a reload cannot list the options twice. Index
            ' 0, "None", stays selected until a stored connection type replaces it.
            cboConnectionType.Items.Clear()
            cboConnectionType.Items.AddRange(New Object() {"None", "SSL", "TLS"})
            cboConnectionType.SelectedIndex = 0
            ' SMTP is the starting choice. LoadMailSettings switches to Outlook only when the
            ' stored send option is 2.
            optSMTP.Checked = True
            ' With no organisation selected there is nothing to read. The fields keep their
            ' defaults, and btnSave_Click refuses to save in the same case.
            If intDeductorAssesseeNo = 0 Then
                lblOrganisation.Text = "Select Company / Organisation"
                Exit Sub
            End If
            lblOrganisation.Text = strDeductorName
            ' Makes sure MailSetting and the later SMTP columns exist, as the payment details
            ' screen does before it reads them.
            CreateMailSettingTable()
            LoadMailSettings()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmE_mailSetting - Load", True)
        End Try
    End Sub

    Private Sub LoadMailSettings()
        CheckDatabaseConnection()
        ' Only the row flagged DefaultAccount=1 is read. The save clears that flag on the
        ' organisation's other rows, so after a save this screen's row is the one found here.
        sqlCmdTPForms = New SqlCommand("Select HostName,UserName,Password,MailAddress,SmtpPort,ConnectionType,SMTPCC From [Deductor E-Mail Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And DefaultAccount=1", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        Using rdrMail As SqlDataReader = sqlCmdTPForms.ExecuteReader
            If rdrMail.Read Then
                txtHostName.Text = rdrMail("HostName").ToString
                txtSmtpPort.Text = rdrMail("SmtpPort").ToString
                ' An empty stored type keeps "None" selected. This matches the save, which stores
                ' an empty string for "None".
                If rdrMail("ConnectionType").ToString <> "" Then cboConnectionType.Text = rdrMail("ConnectionType").ToString
                txtUserName.Text = rdrMail("UserName").ToString
                txtPassword.Text = rdrMail("Password").ToString
                txtMailAddress.Text = rdrMail("MailAddress").ToString
                txtCC.Text = rdrMail("SMTPCC").ToString
            End If
        End Using
        ' The message row is keyed by DeductorAssesseeNo, while MailSetting below is keyed by
        ' DeductorID. The two ids come from separate globals, and both must be set for a full
        ' load.
        sqlCmdTPForms = New SqlCommand("Select MalMessage From [Deductor Mail Message] Where DeductorAssesseeNo=@DeductorAssesseeNo And MailType='Pay Slip'", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        Using rdrMail As SqlDataReader = sqlCmdTPForms.ExecuteReader
            If rdrMail.Read Then txtMessage.Text = rdrMail(0).ToString
        End Using
        sqlCmdTPForms = New SqlCommand("Select SendMailOption From MailSetting Where DeductorID=@DeductorID", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        Using rdrMail As SqlDataReader = sqlCmdTPForms.ExecuteReader
            ' Option 2 means Outlook. Any other value, or no MailSetting row, leaves SMTP checked
            ' as set in Load.
            If rdrMail.Read Then optOutlook.Checked = (Val(rdrMail(0).ToString) = 2)
        End Using
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Read-only users may save only when they also have admin level.
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(txtMailAddress.Text) = "" Then
                MsgBox("Enter the sender's e-mail address.", MsgBoxStyle.Information)
                txtMailAddress.Focus()
                Exit Sub
            End If
            ' A host name is needed only for SMTP sending. Outlook sending needs only the sender
            ' address.
            If optSMTP.Checked And Trim(txtHostName.Text) = "" Then
                MsgBox("Enter the SMTP host name.", MsgBoxStyle.Information)
                txtHostName.Focus()
                Exit Sub
            End If
            ' A blank port is allowed and is stored as empty text. Any other value must be
            ' numeric.
            If Trim(txtSmtpPort.Text) <> "" And Not IsNumeric(txtSmtpPort.Text) Then
                MsgBox("The port must be a number.", MsgBoxStyle.Information)
                txtSmtpPort.Focus()
                Exit Sub
            End If
            SaveMailSettings()
            MsgBox("Mail settings saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmE_mailSetting - btnSave_Click", True)
        End Try
    End Sub

    Friend Sub SaveMailSettings()
        CheckDatabaseConnection()
        ' Order matters in this batch. The screen's own old row is deleted first. Then
        ' DefaultAccount is cleared on every remaining row of the organisation. Then the new row
        ' goes in with DefaultAccount=1, so it becomes the only default account. The message and
        ' MailSetting rows are replaced by delete-then-insert, so each keeps one row per
        ' organisation.
        StrSql = "Delete From [Deductor E-Mail Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And AccountPattern=@AccountPattern" & vbCrLf & _
                 "Update [Deductor E-Mail Details] Set DefaultAccount=0 Where DeductorAssesseeNo=@DeductorAssesseeNo" & vbCrLf & _
                 "Insert Into [Deductor E-Mail Details] (DeductorAssesseeNo,AccountPattern,DefaultAccount,HostName,SmtpPort,ConnectionType,UserName,Password,MailAddress,SMTPCC,PayslipMessage)" & _
                 " Values (@DeductorAssesseeNo,@AccountPattern,1,@HostName,@SmtpPort,@ConnectionType,@UserName,@Password,@MailAddress,@SMTPCC,@Message)" & vbCrLf & _
                 "Delete From [Deductor Mail Message] Where DeductorAssesseeNo=@DeductorAssesseeNo And MailType='Pay Slip'" & vbCrLf & _
                 "Insert Into [Deductor Mail Message] (DeductorAssesseeNo,MailType,MalMessage) Values (@DeductorAssesseeNo,'Pay Slip',@Message)" & vbCrLf & _
                 "Delete From MailSetting Where DeductorID=@DeductorID" & vbCrLf & _
                 "Insert Into MailSetting (SendMailOption,SenderEmail,CCEmail,MailMsg,DeductorID) Values (@SendMailOption,@MailAddress,@SMTPCC,@Message,@DeductorID)"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        With sqlCmdTPForms.Parameters
            .AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            .AddWithValue("@DeductorID", intDeductorId)
            .AddWithValue("@AccountPattern", DEFAULT_PATTERN)
            .AddWithValue("@HostName", Trim(txtHostName.Text))
            .AddWithValue("@SmtpPort", Trim(txtSmtpPort.Text))
            ' "None" is stored as an empty string, which LoadMailSettings reads back as "None".
            .AddWithValue("@ConnectionType", IIf(cboConnectionType.Text = "None", "", cboConnectionType.Text))
            .AddWithValue("@UserName", Trim(txtUserName.Text))
            ' The password and message are stored as typed. The other text fields are trimmed.
            .AddWithValue("@Password", txtPassword.Text)
            .AddWithValue("@MailAddress", Trim(txtMailAddress.Text))
            .AddWithValue("@SMTPCC", Trim(txtCC.Text))
            .AddWithValue("@Message", txtMessage.Text)
            ' The payment details screen sends through Outlook for option 2 and by SMTP otherwise.
            .AddWithValue("@SendMailOption", IIf(optOutlook.Checked, 2, 1))
        End With
        ' One call runs the whole batch. An exception goes back to btnSave_Click, which logs it,
        ' and then the "saved" message is not shown.
        sqlCmdTPForms.ExecuteNonQuery()
        StrSql = Nothing
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
