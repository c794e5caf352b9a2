Imports System.Data.SqlClient

''' <summary>
''' Form Q: the register of applications for gratuity, one entry per employee.
''' One row per employer (DeductorID) and employee (EmployeeID) is kept in dbo.[FormQ]; saving
''' replaces it. Preview and Print copy the fields into the FormQ report's text objects.
''' </summary>
Public Class frmFormQ
    ''' <summary>
    ''' The report object that PopulateFormQ writes into; Preview and Print each replace it with a
    ''' new FormQ before filling it, so text from an earlier preview never carries into the next
    ''' report.
    ''' </summary>
    Dim crFormQ As FormQ
    ''' <summary>
    ''' Set by SaveFormQ and read by btnSave_Click right after it, so the form reloads from the
    ''' table only when the delete-and-insert has committed.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Setting MdiParent to the main form's default instance makes this form open as a child window
    ''' inside it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Each preview gets its own viewer window and its own report, so several previews of different
    ''' employees can stay open side by side; the caption carries the applicant name shown in the
    ''' combo.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmRepPrv As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmRepPrv.Text = "Form-Q Preview - " & cboApplicantName.Text
        crFormQ = New FormQ
        PopulateFormQ()
        frmRepPrv.crsReportViewer.ReportSource = crFormQ
        frmRepPrv.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies each control's current Text into the report text object of the given name through
    ''' SetCrText; crFormQ must already hold a report before this runs, which Preview and Print both
    ''' ensure. The date fields pass their displayed masked text rather than parsed dates.
    ''' </summary>
    Private Sub PopulateFormQ()
        SetCrText(crFormQ, "txtApplicantName", cboApplicantName.Text)
        SetCrText(crFormQ, "txtApplicantAddress1", txtApplicantAddress1.Text)
        SetCrText(crFormQ, "txtApplicantAddress2", txtApplicantAddress2.Text)
        SetCrText(crFormQ, "txtSerialNo", txtSerialNo.Text)
        SetCrText(crFormQ, "txtApplicationDate", mskApplicationDate.Text)
        SetCrText(crFormQ, "txtAmountOfGratuityClaimed", txtAmountOfGratuityClaimed.Text)
        SetCrText(crFormQ, "txtNoticeIssuedDate", mskNoticeIssuedDate.Text)
        SetCrText(crFormQ, "txtHearingDate", mskHearingDate.Text)
        SetCrText(crFormQ, "txtFindingsWithDate", txtFindingsWithDate.Text)
        SetCrText(crFormQ, "txtAmountAwarded", txtAmountAwarded.Text)
        SetCrText(crFormQ, "txtCostAwarded", txtCostAwarded.Text)
        SetCrText(crFormQ, "txtIssueOfFinalNoticeDate", mskIssueOfFinalNoticeDate.Text)
        SetCrText(crFormQ, "txtAppealDate", mskAppealDate.Text)
        SetCrText(crFormQ, "txtDecision", txtDecision.Text)
        SetCrText(crFormQ, "txtGratuityPaymentDate", mskGratuityPaymentDate.Text)
        SetCrText(crFormQ, "txtPaymentMode", cboPaymentMode.Text)
        SetCrText(crFormQ, "txtRecoveryCertificateIssueDate", mskRecoveryCertificateIssueDate.Text)
        SetCrText(crFormQ, "txtRecoveryDate", mskRecoveryDate.Text)
        SetCrText(crFormQ, "txtGratuityRecoveryReceiptDate", mskGratuityRecoveryReceiptDate.Text)
        SetCrText(crFormQ, "txtOtherRemarks", txtOtherRemarks.Text)
        SetCrText(crFormQ, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crFormQ, "txtEmployerAddress1", txtEmployerAddress1.Text)
        SetCrText(crFormQ, "txtEmployerAddress2", txtEmployerAddress2.Text)
        SetCrText(crFormQ, "txtEmployerAddress3", txtEmployerAddress3.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once when the form is created; binding the employee list at the end is what first fills
    ''' the fields, so the theme and layout steps come before it.
    ''' </summary>
    Private Sub frmFormQ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reposition the Title Label according to the width of Screen
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        ' The x offset is half the form width minus half the label width, which centres the label:
        ' a 900-wide form and a 300-wide label give 450 - 150 = 300.
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        lblFiilFromSave.Location = New System.Drawing.Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 52)

        'Color Theme Properites-----------------
        If blnApplyColorTheme = True Then
            ' The theme images are taken from the default instance of frmAttaindenceRegForm, so
            ' that form's buttons must carry the themed images for these to show.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' The employee list: name, two address lines and EmployeeId, as Form M loads it.
        Dim dtEmp As New DataTable
        ' Column order matters because later code reads the rows by position: 0 is the display
        ' name, 1 and 2 are address lines, 3 is EmployeeId. In SQL Server, a NULL in any unguarded
        ' part of a + concatenation makes the whole column NULL, which is why the address columns
        ' are tested with IsDBNull later.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," & _
                  "Address1+' '+Address2,Address3+' '+City,EmployeeId From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName"
        ' Uses the shared connection; the adapter's Fill opens and closes it only if it was
        ' closed, leaving an open connection open.
        Dim sqlDaEmp As New SqlDataAdapter(StrSql, cnTpForms)
        ' intDeductorId is the shared id of the current employer; it limits the list to that
        ' employer's employees and is reused as the key in every FormQ query.
        sqlDaEmp.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        sqlDaEmp.Fill(dtEmp)
        ' DisplayMember is set before DataSource so the combo shows the name column from the
        ' moment the rows are bound.
        cboApplicantName.DisplayMember = dtEmp.Columns(0).ColumnName
        ' Binding selects the first employee, which fills the fields through SelectedIndexChanged.
        cboApplicantName.DataSource = dtEmp
    End Sub

    ''' <summary>
    ''' Puts the defaults for the selected employee: employer details from frmOrganisationIndex,
    ''' the employee's name and address, today's date; every other field is emptied.
    ''' </summary>
    Private Sub ClearFields()
        ' Items at the selected index is a row of dtEmp, so (1) and (2) are the two address
        ' columns; a NULL address becomes an empty string instead of the DBNull value.
        txtApplicantAddress1.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(1)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(1))
        txtApplicantAddress2.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(2)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(2))
        txtSerialNo.Text = ""
        ' The application date defaults to today as two-digit day, two-digit month and four-digit
        ' year, so day 5 of month 3 starts "05/03/".
        mskApplicationDate.Text = Format(DateTime.Today, "dd/MM/yyyy")
        txtAmountOfGratuityClaimed.Text = ""
        mskNoticeIssuedDate.Text = ""
        mskHearingDate.Text = ""
        txtFindingsWithDate.Text = ""
        txtAmountAwarded.Text = ""
        txtCostAwarded.Text = ""
        mskIssueOfFinalNoticeDate.Text = ""
        mskAppealDate.Text = ""
        txtDecision.Text = ""
        mskGratuityPaymentDate.Text = ""
        cboPaymentMode.Text = ""
        mskRecoveryCertificateIssueDate.Text = ""
        mskRecoveryDate.Text = ""
        mskGratuityRecoveryReceiptDate.Text = ""
        txtOtherRemarks.Text = ""
        ' The employer name and address come from the default instance of frmOrganisationIndex, so
        ' they are whatever its controls hold; an empty middle name leaves two spaces between
        ' first and last names.
        txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEmployerAddress1.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEmployerAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEmployerAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when the list is empty or unbound, and the guard keeps the Items lookups
    ''' below from running then.
    ''' </summary>
    Private Sub cboApplicantName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicantName.SelectedIndexChanged
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        ' Column 3 is EmployeeId; storing it in the shared intEmployeeId is what gives Save and
        ' Delete their key, so they always act on the employee last selected here.
        intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(3)
        ' Defaults are written first and LoadFormQ then overwrites them, so a saved row wins and
        ' an employee without one keeps the defaults.
        ClearFields()
        LoadFormQ(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Reads the saved row, if any, for one employer and employee into the fields and shows
    ''' lblFiilFromSave only when such a row exists. Any error is logged through LogError, leaving
    ''' whatever the fields already held.
    ''' </summary>
    Private Sub LoadFormQ(ByVal intEmpId As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM dbo.[FormQ] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            ' The command and reader are shared variables, reused by the other forms' load code as
            ' well.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDedID)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmpId)
            ' A reader left open on the same connection would make ExecuteReader fail, so any
            ' earlier one is closed first.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The nchar columns come back padded, so every value is trimmed.
            If sqlReaderTPForms.Read Then
                ' A NULL column gives an empty string through ToString, so a missing value clears
                ' the field instead of failing.
                txtApplicantAddress1.Text = Trim(sqlReaderTPForms("ApplicantAddress1").ToString)
                txtApplicantAddress2.Text = Trim(sqlReaderTPForms("ApplicantAddress2").ToString)
                txtSerialNo.Text = Trim(sqlReaderTPForms("SerialNo").ToString)
                mskApplicationDate.Text = Trim(sqlReaderTPForms("ApplicationDate").ToString)
                txtAmountOfGratuityClaimed.Text = Trim(sqlReaderTPForms("AmountOfGratuityClaimed").ToString)
                mskNoticeIssuedDate.Text = Trim(sqlReaderTPForms("NoticeIssuedDate").ToString)
                mskHearingDate.Text = Trim(sqlReaderTPForms("HearingDate").ToString)
                txtFindingsWithDate.Text = Trim(sqlReaderTPForms("FindingsWithDate").ToString)
                txtAmountAwarded.Text = Trim(sqlReaderTPForms("AmountAwarded").ToString)
                txtCostAwarded.Text = Trim(sqlReaderTPForms("CostAwarded").ToString)
                mskIssueOfFinalNoticeDate.Text = Trim(sqlReaderTPForms("IssueOfFinalNoticeDate").ToString)
                mskAppealDate.Text = Trim(sqlReaderTPForms("AppealDate").ToString)
                txtDecision.Text = Trim(sqlReaderTPForms("Decision").ToString)
                mskGratuityPaymentDate.Text = Trim(sqlReaderTPForms("GratuityPaymentDate").ToString)
                cboPaymentMode.Text = Trim(sqlReaderTPForms("PaymentMode").ToString)
                mskRecoveryCertificateIssueDate.Text = Trim(sqlReaderTPForms("RecoveryCertificateIssueDate").ToString)
                mskRecoveryDate.Text = Trim(sqlReaderTPForms("RecoveryDate").ToString)
                mskGratuityRecoveryReceiptDate.Text = Trim(sqlReaderTPForms("GratuityRecoveryReceiptDate").ToString)
                txtOtherRemarks.Text = Trim(sqlReaderTPForms("OtherRemarks").ToString)
                txtEmployerName.Text = Trim(sqlReaderTPForms("EmployerName").ToString)
                txtEmployerAddress1.Text = Trim(sqlReaderTPForms("EmployerAddress1").ToString)
                txtEmployerAddress2.Text = Trim(sqlReaderTPForms("EmployerAddress2").ToString)
                txtEmployerAddress3.Text = Trim(sqlReaderTPForms("EmployerAddress3").ToString)
                lblFiilFromSave.Visible = True
            Else
                lblFiilFromSave.Visible = False
            End If
        Catch ex As Exception
            LogError(ex.Message, "LoadFormQ", True)
        Finally
            ' Closing the reader here, on success or error, frees the connection for the next
            ' command.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Without a selected employee there is no key to save under, so nothing is done.
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        SaveFormQ()
        ' Reloading after a good save shows the stored, trimmed values and turns lblFiilFromSave
        ' on.
        If Not blnSaveFailed Then LoadFormQ(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Deletes the saved row of this employer and employee and inserts the fields, in one batch.
    ''' </summary>
    Private Sub SaveFormQ()
        ' The DELETE and INSERT are sent as one command text inside a transaction, so either both
        ' happen or neither does; a failed insert leaves the earlier saved row in place.
        Dim sqlCmdFormQ As SqlCommand
        Dim sqlTran As SqlTransaction = Nothing
        ' Cleared at the start so a failure from an earlier save does not block the reload after
        ' this one.
        blnSaveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            StrSql = "DELETE FROM dbo.[FormQ] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            StrSql &= vbCrLf & "INSERT INTO dbo.[FormQ] "
            StrSql &= "(ApplicantName,ApplicantAddress1,ApplicantAddress2,SerialNo,ApplicationDate,AmountOfGratuityClaimed,NoticeIssuedDate,HearingDate,FindingsWithDate,AmountAwarded,CostAwarded,IssueOfFinalNoticeDate,AppealDate,Decision,GratuityPaymentDate,PaymentMode,RecoveryCertificateIssueDate,RecoveryDate,GratuityRecoveryReceiptDate,OtherRemarks,EmployerName,EmployerAddress1,EmployerAddress2,EmployerAddress3,DeductorID,EmployeeID) "
            StrSql &= "VALUES (@ApplicantName,@ApplicantAddress1,@ApplicantAddress2,@SerialNo,@ApplicationDate,@AmountOfGratuityClaimed,@NoticeIssuedDate,@HearingDate,@FindingsWithDate,@AmountAwarded,@CostAwarded,@IssueOfFinalNoticeDate,@AppealDate,@Decision,@GratuityPaymentDate,@PaymentMode,@RecoveryCertificateIssueDate,@RecoveryDate,@GratuityRecoveryReceiptDate,@OtherRemarks,@EmployerName,@EmployerAddress1,@EmployerAddress2,@EmployerAddress3,@DeductorID,@EmployeeID)"
            sqlTran = cnTpForms.BeginTransaction()
            sqlCmdFormQ = New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' Every value is passed as the control's text, so dates and amounts are stored exactly
            ' as typed or masked.
            sqlCmdFormQ.Parameters.AddWithValue("@ApplicantName", cboApplicantName.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@ApplicantAddress1", txtApplicantAddress1.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@ApplicantAddress2", txtApplicantAddress2.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@SerialNo", txtSerialNo.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@ApplicationDate", mskApplicationDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@AmountOfGratuityClaimed", txtAmountOfGratuityClaimed.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@NoticeIssuedDate", mskNoticeIssuedDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@HearingDate", mskHearingDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@FindingsWithDate", txtFindingsWithDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@AmountAwarded", txtAmountAwarded.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@CostAwarded", txtCostAwarded.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@IssueOfFinalNoticeDate", mskIssueOfFinalNoticeDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@AppealDate", mskAppealDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@Decision", txtDecision.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@GratuityPaymentDate", mskGratuityPaymentDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@PaymentMode", cboPaymentMode.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@RecoveryCertificateIssueDate", mskRecoveryCertificateIssueDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@RecoveryDate", mskRecoveryDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@GratuityRecoveryReceiptDate", mskGratuityRecoveryReceiptDate.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@OtherRemarks", txtOtherRemarks.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@EmployerAddress1", txtEmployerAddress1.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@EmployerAddress2", txtEmployerAddress2.Text)
            sqlCmdFormQ.Parameters.AddWithValue("@EmployerAddress3", txtEmployerAddress3.Text)
            ' The key comes from the shared ids set by the employee combo, matching the WHERE
            ' clause of the DELETE in the same batch.
            sqlCmdFormQ.Parameters.AddWithValue("@DeductorID", intDeductorId)
            sqlCmdFormQ.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdFormQ.ExecuteNonQuery()
            sqlTran.Commit()

            ' Reached only after Commit succeeds; any exception above skips it and goes to the
            ' rollback path.
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            blnSaveFailed = True
            ' sqlTran is Nothing if BeginTransaction itself failed, and its Connection is Nothing
            ' once the transaction is no longer usable, so Rollback is called only on a live
            ' transaction.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            LogError(ex.Message, "SaveFormQ", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Print shares PopulateFormQ with Preview, but hands the report to frmPrint through the shared
    ''' FormToPrint instead of opening a viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormQ
        ' bytePrintForm is set before frmPrint is shown, alongside FormToPrint.
        bytePrintForm = Print_Forms.None

        ' crFormQ and FormToPrint refer to one object, so the report frmPrint prints is the one filled here.
        crFormQ = FormToPrint
        PopulateFormQ()

        ' Shows the default instance of frmPrint after the report has been filled, so its contents
        ' are complete when it appears.
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' As with Save, no selected employee means no key, so nothing is deleted.
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        ' Deletes only the saved row; the fields go back to their defaults.
        StrSql = "DELETE FROM dbo.[FormQ] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        ' Runs outside any transaction, on the same employer and employee key that LoadFormQ and
        ' SaveFormQ use.
        sqlCmdTPForms.ExecuteNonQuery()

        ' ClearFields rebuilds the defaults from the still-selected employee, and hiding the label
        ' matches the table now having no row for this key.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Data Deleted")
        cboApplicantName.Focus()
    End Sub
End Class
