Imports System.Data.SqlClient

''' <summary>
''' Form No. 16A certificates of the organisation ([FormNo16New]: per DeductorId and SrNo the
''' deductor, the deductee, the CIT (TDS) address, assessment year and period, the amount in
''' words and the verification). Certificates are entered and saved here; Print opens the bulk
''' certificate form on them (register Form16Anew), which prints through the Form16AA report.
''' </summary>
Public Class frmForm16Anew

    ''' <summary>
    ''' While True, the deductee selection handler does nothing, so binding and clearing the combo
    ''' during load fills no fields.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' Data source of cboDeductee; its rows also carry the PAN and address columns that the
    ''' selection handler copies.
    ''' </summary>
    Dim dtDeductee As New DataTable
    ' SrNo of the certificate on the entry fields; 0 for a new one.
    Dim lngSrNo As Long

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Order matters: the deductee combo is bound and the entry cleared while the flag is set, and
    ''' the list is loaded only after the flag is cleared.
    ''' </summary>
    Private Sub frmForm16Anew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnNew.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' The ampersand is doubled because a Label shows a single "&" as a mnemonic prefix
            ' rather than as text.
            lblHeading.Text = "Form No. 16A - " & Replace(DeductorName(), "&", "&&")
            cboAssessmentYear.Items.Clear()
            cboAssessmentYear.Items.AddRange(frmOrganisationIndex.AssesseeMentYearRange)
            LoadDeducteeCombo()
            ClearEntry()
            blnFormLoadInProgress = False
            LoadCertificates()
        Catch ex As Exception
            LogError(ex.Message, "frmForm16Anew - Load", True)
        Finally
            ' Cleared again here so that a failure during load does not leave the selection
            ' handler switched off.
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function DeductorName() As String
        ' The inner Trim drops the space left by a blank middle name and the outer one drops a
        ' space left by a blank last name: "A", "" and "B" give "A B".
        Return Trim(Trim(frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text) & " " & frmOrganisationIndex.txtLastName.Text)
    End Function

    ''' <summary>
    ''' The deductor's address as the organisation index holds it: address lines, city and PIN,
    ''' blank parts left out.
    ''' </summary>
    Private Function DeductorAddress() As String
        ' Example: Address1 "X", the other address lines blank, city "Y" and PIN blank give "X,
        ' Y"; all parts blank give an empty string.
        Dim alParts As New ArrayList
        For Each strPart As String In New String() {frmOrganisationIndex.txtAddress1.Text, frmOrganisationIndex.txtAddress2.Text, frmOrganisationIndex.txtAddress3.Text, _
                                                    frmOrganisationIndex.txtAddress4.Text, frmOrganisationIndex.cboCity.Text, frmOrganisationIndex.txtPIN.Text}
            If Trim(strPart) <> "" Then alParts.Add(Trim(strPart))
        Next
        Return Join(alParts.ToArray, ", ")
    End Function

    ''' <summary>
    ''' Reloads the deductees into a new table each time; binding it can raise SelectedIndexChanged,
    ''' which the load flag makes return early.
    ''' </summary>
    Private Sub LoadDeducteeCombo()
        Dim adDeductee As SqlDataAdapter
        CheckDatabaseConnection()
        StrSql = "Select DeducteeId,Name,PAN,Address1,Address2,Address3,Address4,City,PIN From [DeducteeInfo] Where DeductorId=@DeductorId Order By Name"
        adDeductee = New SqlDataAdapter(StrSql, cnTpForms)
        adDeductee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        ' A timeout of 0 means no time limit.
        adDeductee.SelectCommand.CommandTimeout = 0
        dtDeductee = New DataTable("Deductee")
        adDeductee.Fill(dtDeductee)
        cboDeductee.DataSource = dtDeductee
        cboDeductee.DisplayMember = "Name"
        cboDeductee.ValueMember = "DeducteeId"
        StrSql = Nothing
    End Sub

    ''' <summary>
    ''' Lists the organisation's certificates, latest first.
    ''' </summary>
    Private Sub LoadCertificates()
        ' Column 0 holds SrNo, which sprCertificates_CellClick reads to fetch the full
        ' certificate.
        Dim adCertificates As SqlDataAdapter
        Dim dtCertificates As New DataTable
        Try
            CheckDatabaseConnection()
            StrSql = "Select SrNo,DeducteeName,DeducteePAN,AssessmentYear,PeriodFrom,PeriodTo From [FormNo16New] Where DeductorId=@DeductorId Order By SrNo Desc"
            adCertificates = New SqlDataAdapter(StrSql, cnTpForms)
            adCertificates.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adCertificates.SelectCommand.CommandTimeout = 0
            adCertificates.Fill(dtCertificates)
            ' Setting the row count to 0 first drops all old rows before the new count is set.
            sprCertificates_Sheet1.RowCount = 0
            sprCertificates_Sheet1.RowCount = dtCertificates.Rows.Count
            For intRow As Integer = 0 To dtCertificates.Rows.Count - 1
                For intCol As Integer = 0 To 5
                    sprCertificates_Sheet1.Cells(intRow, intCol).Text = dtCertificates.Rows(intRow).Item(intCol).ToString
                Next
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmForm16Anew - LoadCertificates", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Empties the entry fields for a new certificate; the verification defaults to the
    ''' organisation's responsible person's designation and today's date.
    ''' </summary>
    Private Sub ClearEntry()
        ' SrNo 0 makes the next save insert a new certificate instead of replacing one.
        lngSrNo = 0
        ' With no selection the handler exits early, so the PAN and address are emptied explicitly
        ' below.
        cboDeductee.SelectedIndex = -1
        txtDeducteePAN.Text = ""
        txtDeducteeAddr.Text = ""
        txtCITAddr.Text = ""
        txtCITCity.Text = ""
        txtCITPin.Text = ""
        If cboAssessmentYear.Items.Count > 0 Then cboAssessmentYear.SelectedIndex = -1
        mskPeriodFrom.Text = ""
        mskPeriodTo.Text = ""
        txtAmountInWords.Text = ""
        txtFullName.Text = ""
        txtDesignation.Text = frmOrganisationIndex.txtDesignation.Text
        ' Place defaults to the organisation's city.
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        mskDateVer.Text = Format(Date.Today, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Copies the chosen deductee's PAN and address from its bound row, joining the non-blank
    ''' trimmed parts with ", " as DeductorAddress does.
    ''' </summary>
    Private Sub cboDeductee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeductee.SelectedIndexChanged
        If blnFormLoadInProgress Or cboDeductee.SelectedIndex = -1 Then Exit Sub
        Dim drDeductee As DataRowView = cboDeductee.SelectedItem
        Dim alParts As New ArrayList
        For Each strColumn As String In New String() {"Address1", "Address2", "Address3", "Address4", "City", "PIN"}
            If Trim(drDeductee.Item(strColumn).ToString) <> "" Then alParts.Add(Trim(drDeductee.Item(strColumn).ToString))
        Next
        txtDeducteeAddr.Text = Join(alParts.ToArray, ", ")
        txtDeducteePAN.Text = drDeductee.Item("PAN").ToString
    End Sub

    ''' <summary>
    ''' Needs exactly two-digit day and month and a four-digit year; "5/1/…" fails, as does a day 31
    ''' in month 02.
    ''' </summary>
    Private Function IsDdMmYyyy(ByVal strDate As String) As Boolean
        Dim datValue As Date
        Return Date.TryParseExact(strDate, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datValue)
    End Function

    ''' <summary>
    ''' Returns the first missing or wrong entry, or "" when the certificate can be saved.
    ''' </summary>
    Private Function ValidateEntry() As String
        ' Checks run in this order, so the first failing one decides the message; amount, CIT
        ' address and full name are not checked.
        If cboDeductee.SelectedIndex = -1 Then Return "Select the deductee."
        If cboAssessmentYear.SelectedIndex = -1 Then Return "Select the assessment year."
        ' Or evaluates both sides, which is harmless here because IsDdMmYyyy never throws.
        If Not IsDdMmYyyy(mskPeriodFrom.Text) Or Not IsDdMmYyyy(mskPeriodTo.Text) Then Return "Enter the period as dd/mm/yyyy."
        ' Parsing happens only after both texts passed the check; a period that starts and ends on
        ' the same day passes.
        If Date.ParseExact(mskPeriodFrom.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) > Date.ParseExact(mskPeriodTo.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) Then Return "The period starts after it ends."
        If Not IsDdMmYyyy(mskDateVer.Text) Then Return "Enter the date of verification as dd/mm/yyyy."
        Return ""
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Read-only users without admin level return silently.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim strFault As String = ValidateEntry()
        If strFault <> "" Then
            MsgBox(strFault, MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' A new certificate takes the deductor's highest SrNo plus one: existing 1, 2 and 5
            ' give 6, and none gives IsNull's 0 plus one, so 1. An existing certificate is deleted
            ' and inserted again under the same SrNo.
            If lngSrNo = 0 Then
                sqlCmdTPForms = New SqlCommand("Select IsNull(Max(SrNo),0) From [FormNo16New] Where DeductorId=@DeductorId", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlCmdTPForms.CommandTimeout = 0
                lngSrNo = CLng(Val(sqlCmdTPForms.ExecuteScalar().ToString)) + 1
            Else
                sqlCmdTPForms = New SqlCommand("Delete From [FormNo16New] Where DeductorId=@DeductorId And SrNo=@SrNo", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlCmdTPForms.Parameters.AddWithValue("@SrNo", lngSrNo)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            sqlCmdTPForms = New SqlCommand("Insert Into [FormNo16New] (DeductorName,DeductorAddr,DeductorPAN,DeductorTAN,DeducteeName,DeducteeAddr,DeducteePAN,CITAddr,CITCity,CITPin," & _
                                           "AssessmentYear,PeriodFrom,PeriodTo,Place,Designation,DateVer,FullName,DeductorId,AmountInWords,SrNo,DeducteeId)" & _
                                           " Values (@DeductorName,@DeductorAddr,@DeductorPAN,@DeductorTAN,@DeducteeName,@DeducteeAddr,@DeducteePAN,@CITAddr,@CITCity,@CITPin," & _
                                           "@AssessmentYear,@PeriodFrom,@PeriodTo,@Place,@Designation,@DateVer,@FullName,@DeductorId,@AmountInWords,@SrNo,@DeducteeId)", cnTpForms)
            With sqlCmdTPForms.Parameters
                ' Deductor name, address, PAN and TAN are taken from the organisation index at
                ' save time, so re-saving a certificate refreshes them.
                .Add("@DeductorName", SqlDbType.NVarChar).Value = DeductorName()
                .Add("@DeductorAddr", SqlDbType.NVarChar).Value = DeductorAddress()
                .Add("@DeductorPAN", SqlDbType.NVarChar).Value = frmOrganisationIndex.txtPAN.Text
                .Add("@DeductorTAN", SqlDbType.NVarChar).Value = frmOrganisationIndex.txtTAN.Text
                .Add("@DeducteeName", SqlDbType.NVarChar).Value = cboDeductee.Text
                .Add("@DeducteeAddr", SqlDbType.NVarChar).Value = Trim(txtDeducteeAddr.Text)
                .Add("@DeducteePAN", SqlDbType.NVarChar).Value = UCase(Trim(txtDeducteePAN.Text))
                .Add("@CITAddr", SqlDbType.NVarChar).Value = Trim(txtCITAddr.Text)
                .Add("@CITCity", SqlDbType.NVarChar).Value = Trim(txtCITCity.Text)
                .Add("@CITPin", SqlDbType.NVarChar).Value = Trim(txtCITPin.Text)
                .Add("@AssessmentYear", SqlDbType.NVarChar).Value = cboAssessmentYear.Text
                ' Period and verification dates are stored as dd/MM/yyyy text.
                .Add("@PeriodFrom", SqlDbType.NVarChar).Value = mskPeriodFrom.Text
                .Add("@PeriodTo", SqlDbType.NVarChar).Value = mskPeriodTo.Text
                .Add("@Place", SqlDbType.NVarChar).Value = Trim(txtPlace.Text)
                .Add("@Designation", SqlDbType.NVarChar).Value = Trim(txtDesignation.Text)
                .Add("@DateVer", SqlDbType.NVarChar).Value = mskDateVer.Text
                .Add("@FullName", SqlDbType.NVarChar).Value = Trim(txtFullName.Text)
                .Add("@DeductorId", SqlDbType.BigInt).Value = intDeductorId
                .Add("@AmountInWords", SqlDbType.NVarChar).Value = Trim(txtAmountInWords.Text)
                .Add("@SrNo", SqlDbType.BigInt).Value = lngSrNo
                ' SelectedValue is the DeducteeId of the bound row, since ValueMember is
                ' DeducteeId.
                .Add("@DeducteeId", SqlDbType.BigInt).Value = cboDeductee.SelectedValue
            End With
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' lngSrNo keeps the saved number, so saving again replaces this certificate instead of
            ' adding one.
            MsgBox("Certificate No. " & lngSrNo.ToString & " saved.", MsgBoxStyle.Information)
            LoadCertificates()
        Catch ex As Exception
            LogError(ex.Message, "frmForm16Anew - btnSave_Click", True)
        Finally
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click on a listed certificate brings it to the entry fields for changing.
    ''' </summary>
    Private Sub sprCertificates_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCertificates.CellClick
        Dim adCertificate As SqlDataAdapter
        Dim dtCertificate As New DataTable
        ' Clicks outside the listed rows are ignored.
        If e.Row < 0 Or e.Row >= sprCertificates_Sheet1.RowCount Then Exit Sub
        Try
            CheckDatabaseConnection()
            StrSql = "Select * From [FormNo16New] Where DeductorId=@DeductorId And SrNo=@SrNo"
            adCertificate = New SqlDataAdapter(StrSql, cnTpForms)
            adCertificate.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            ' The SrNo comes from the list's column 0.
            adCertificate.SelectCommand.Parameters.AddWithValue("@SrNo", Val(sprCertificates_Sheet1.Cells(e.Row, 0).Text))
            adCertificate.Fill(dtCertificate)
            ' If the certificate no longer exists, the entry fields are left as they were.
            If dtCertificate.Rows.Count = 0 Then Exit Sub
            With dtCertificate.Rows(0)
                lngSrNo = CLng(Val(.Item("SrNo").ToString))
                ' Setting the deductee runs the selection handler, which fills PAN and address
                ' from the deductee master; the next lines then overwrite them with the
                ' certificate's saved values, so this order matters.
                cboDeductee.SelectedValue = .Item("DeducteeId")
                txtDeducteeAddr.Text = .Item("DeducteeAddr").ToString
                txtDeducteePAN.Text = .Item("DeducteePAN").ToString
                txtCITAddr.Text = .Item("CITAddr").ToString
                txtCITCity.Text = .Item("CITCity").ToString
                txtCITPin.Text = .Item("CITPin").ToString
                cboAssessmentYear.Text = .Item("AssessmentYear").ToString
                mskPeriodFrom.Text = .Item("PeriodFrom").ToString
                mskPeriodTo.Text = .Item("PeriodTo").ToString
                txtAmountInWords.Text = .Item("AmountInWords").ToString
                txtFullName.Text = .Item("FullName").ToString
                txtDesignation.Text = .Item("Designation").ToString
                txtPlace.Text = .Item("Place").ToString
                mskDateVer.Text = .Item("DateVer").ToString
            End With
        Catch ex As Exception
            LogError(ex.Message, "frmForm16Anew - sprCertificates_CellClick", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ClearEntry()
        cboDeductee.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' Only a certificate brought to the entry fields can be deleted, and only after a Yes.
        If lngSrNo = 0 Then Exit Sub
        If MsgBox("Delete certificate No. " & lngSrNo.ToString & " of " & cboDeductee.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Try
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Delete From [FormNo16New] Where DeductorId=@DeductorId And SrNo=@SrNo", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@SrNo", lngSrNo)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' The cleared entry means the next save inserts; it takes the highest remaining SrNo
            ' plus one, so deleting the highest number lets that number be used again.
            ClearEntry()
            LoadCertificates()
        Catch ex As Exception
            LogError(ex.Message, "frmForm16Anew - btnDelete_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Certificates are printed by the bulk certificate form, as Form 16 does it; the register
    ''' is set before that form is shown.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        intCertificateRegister = CERTIFICATEREGISTER.Form16Anew
        ' An open bulk form is only brought to the front; otherwise it is shown first.
        If frmBulk16AForm.Visible Then
            frmBulk16AForm.BringToFront()
        Else
            frmBulk16AForm.Show()
            frmBulk16AForm.BringToFront()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
