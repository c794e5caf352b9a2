' Part of the employee payment structure form, covering payslip e-mailing over SMTP, loading extra
' employment types into a combo box, opening a helper dialog and a reference document, and
' relabelling payslip report fields. The methods rely on members held elsewhere on the form:
' StrSql and cnTpForms for the query, intDeductorAssesseeNo to scope it, blnGeneratePayslipForAll
' to silence message boxes during batch runs, and the alternative-name table on
' frmOrganisationIndex. Each method uses On Error handlers that log through Errors.LogError and
' then leave normally, so callers see no exception, only a return value or nothing at all.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports BrivoTra.Payrollrpt
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and sends one message with at most one attachment. It returns True only when Send
    ''' completes and False on any error. The port and host are taken as text, and the credentials
    ''' are always applied with default credentials turned off.
    ''' </summary>
    Private Function EmailUsingSMTP(ByVal SmtpOutPort As String, ByVal SmtpConnectionType As String, ByVal strAttachment As String, ByVal strSenderAddr As String, ByVal strReceiverAddr As String, ByVal Subject As String, ByVal strMessageBody As String, ByVal strHost As String, ByVal strUser As String, ByVal strMailPW As String, Optional ByVal IsBodyHTML As Boolean = False, Optional ByVal strCC As String = "") As Boolean
        Dim AttachmentFile As Attachment
        On Error GoTo CatchError
        Dim MailMessage As New MailMessage()
        If strAttachment <> "" Then
            ' Spins, pumping window messages with DoEvents so the form stays responsive, until the
            ' attachment path exists on disk. The Attachment object is only created once the file
            ' is there.
            While IO.File.Exists(strAttachment) = False
                Application.DoEvents()
            End While
            AttachmentFile = New Attachment(strAttachment)
        End If
        MailMessage.From = New MailAddress(strSenderAddr)
        ' A single receiver address string is added to To. Any parse failure jumps to CatchError,
        ' where the message is disposed.
        MailMessage.[To].Add(strReceiverAddr)
        ' CC is optional; an empty or missing value leaves the CC list untouched.
        If Not String.IsNullOrEmpty(strCC) Then
            MailMessage.CC.Add(strCC)
        End If
        MailMessage.Subject = Subject
        ' An empty body is skipped, so the message keeps its default empty body.
        If strMessageBody <> "" Then
            MailMessage.Body = strMessageBody
        End If
        If strAttachment <> "" Then
            MailMessage.Attachments.Add(AttachmentFile)
        End If
        MailMessage.IsBodyHtml = IsBodyHTML
        'Smtp Object
        Dim SmtpMail As SmtpClient
        'host, port number
        If String.IsNullOrEmpty(SmtpOutPort) Then
            SmtpMail = New SmtpClient(strHost)
        Else
            ' Val reads the leading number, so "587" and "587 " both give 587. Convert.ToInt16
            ' caps the value at 32767, so a larger number raises an overflow and the method
            ' returns False.
            SmtpMail = New SmtpClient(strHost, Convert.ToInt16(Val(SmtpOutPort)))
        End If
        Dim SmtpUserInfo As New System.Net.NetworkCredential(strUser, strMailPW)
        SmtpMail.UseDefaultCredentials = False
        SmtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
        SmtpMail.Credentials = SmtpUserInfo
        ' SSL is switched on only for the exact strings "SSL" or "TLS". Any other value leaves
        ' EnableSsl at its default.
        If ConnectionType = "SSL" Or ConnectionType = "TLS" Then
            SmtpMail.EnableSsl = True
        End If
        SmtpMail.Send(MailMessage)
        EmailUsingSMTP = True
        ' The success path also writes a log entry with its error flag False, recording the
        ' receiver and attachment path.
        Errors.LogError(strReceiverAddr & " - " & strAttachment, "EmailUsingSMTP", False)
' Both the success path and the error path end here. The disposal order releases the client, then
' the message, then the attachment, each guarded against Nothing.
ExitHere:
        If SmtpMail IsNot Nothing Then SmtpMail.Dispose()
        If MailMessage IsNot Nothing Then MailMessage.Dispose()
        If AttachmentFile IsNot Nothing Then AttachmentFile.Dispose()
        Exit Function
CatchError:
        Errors.LogError(Err.Description, "EmailUsingSMTP", True)
        ' In batch payslip generation the error is only logged, so one failed recipient does not
        ' stop the run with a dialog.
        If blnGeneratePayslipForAll = False Then
            MsgBox(Err.Description, vbInformation)
        End If
        EmailUsingSMTP = False
        ' Resume clears the error state and runs the shared cleanup before the function returns
        ' False.
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Appends extra employment types to cboPFStatus. The query reads from the customised items
    ''' table for the current deductor. Each item added keeps the SeqNo order, after whatever
    ''' entries the combo already holds.
    ''' </summary>
    Private Sub LoadCustomizeEmployement()
        On Error GoTo CatchError
        Dim dataSqlAdapter As New SqlDataAdapter
        Dim dt As New DataTable
        ' Filters to CustomiseStatus 3 and the 'Employement Type' category. It excludes the three
        ' built-in types so they are not added twice.
        StrSql = "Select CustomiseItem From [EnterPrize Customised Items] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() +
                 " And CustomiseStatus=3 And CustomiseItemType='Employement Type' And CustomiseItem Not IN ('On Payroll','On Dailywages','On Contract') Order By SeqNo "
        ' Called before the adapter so that cnTpForms is usable; Fill opens and closes the
        ' connection itself if it is closed.
        CheckDatabaseConnection()
        Dim da As New SqlDataAdapter(StrSql, cnTpForms)
        da.Fill(dt)
        ' An empty result adds nothing; a query error is logged and the combo keeps its existing
        ' items.
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                cboPFStatus.Items.Add(dr("CustomiseItem").ToString())
            Next
        End If
ExitHere:
        Exit Sub
CatchError:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - LoadCustomizeEmployement", True)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Opens the employee list modally; this handler waits until that dialog closes.
    ''' </summary>
    Private Sub btnViewAllABRYEmployee_Click(sender As Object, e As EventArgs) Handles btnViewAllABRYEmployee.Click
        Dim frmABRY As New frmEmployeeNotEligbleForABRY
        frmABRY.ShowDialog()
    End Sub

    Private Sub lnkPTChange2023_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPTChange2023.LinkClicked
        ' Any failure to start explorer is ignored silently.
        On Error Resume Next
        ' Hands the document address to explorer, which opens it with the system's default handler
        ' in a maximised window.
        Shell("explorer https://mahagst.gov.in/sites/default/files/notification/L%20A%20Bill%20of%20PT-2023%28English%29_0.pdf", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Renames payslip captions. For each known field it looks up the row in the first
    ''' alternative-name table whose EarningsandDeductions matches. When the row exists it writes
    ''' its AlternativeName into the named report text object.
    ''' </summary>
    Private Sub CustomizePayslipLabels(ByRef crReport As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        On Error GoTo CatchError
        ' The filter uses DataTable.Select expression syntax, so each field name appears in single
        ' quotes.
        Dim strFindVal As String = "EarningsandDeductions='Emp ID'"
        ' With no matching row the report caption is left as designed. With several matching rows
        ' only the first one is used.
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            ' A DBNull alternative name becomes an empty string, which blanks the caption instead
            ' of keeping the report's default text.
            SetCrText(crReport, "txtEmpId", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Department'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtDepartment", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Designation'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtDesignation", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Location'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtLocation", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Class'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtClass", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='PF Account No'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtPFAccountNo", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='ESIC Reg. No.'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtESICRegNo", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Bank Acc. No.'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtBankAcNo", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='No. of Calendar Days'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtCalendarDays", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Working Days'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtWorkingDays", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Weekly Offs'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtWeeklyOff", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Holidays'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtHolidays", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If

        ' The remaining blocks follow the same lookup-then-set pattern.
        strFindVal = "EarningsandDeductions='Present Days'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtPresentDays", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='No. of Paid Days'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtNoOfPaidDays", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If

        ' The lookup key must match the stored text exactly, including punctuation. For example,
        ' 'Add. Sal. for the days' sets txtAddSal.
        strFindVal = "EarningsandDeductions='Add. Sal. for the days'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtAddSal", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='Layoff'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtLayOff", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        ' The key includes the parentheses, 'Leaves(LOP)', and maps to txtLOP.
        strFindVal = "EarningsandDeductions='Leaves(LOP)'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtLOP", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
        strFindVal = "EarningsandDeductions='No. of Shift'"
        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal).Length > 0 Then
            SetCrText(crReport, "txtNoOfShift", IIf(IsDBNull(frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")), "", frmOrganisationIndex.dsAlternativeName.Tables(0).Select(strFindVal)(0)("AlternativeName")))
        End If
ExitHere:
        Exit Sub
' A missing table or missing report object ends the method here. Captions already set stay set,
' and the rest keep their report defaults.
CatchError:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - CustomizePayslipLabels", True)
        Resume ExitHere
    End Sub
End Class
