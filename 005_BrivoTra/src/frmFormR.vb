Imports System.Data.SqlClient

''' <summary>
''' Form R: the controlling authority's notice of the gratuity it has found payable after the hearing.
''' One row per employer (DeductorID) and employee (EmployeeID) is kept in dbo.[FormR]; saving
''' replaces it. Preview and Print copy the fields into the FormR report's text objects.
''' </summary>
Public Class frmFormR
    ''' <summary>
    ''' The report object that PopulateFormR writes into; Preview and Print each give it a new FormR
    ''' first, so no text is left over from an earlier report.
    ''' </summary>
    Dim crFormR As FormR
    ''' <summary>
    ''' Set by SaveFormR and read by btnSave_Click, so the form reloads from the table only after a
    ''' committed save.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Making the main form's default instance the MdiParent opens this form as a child window
    ''' inside it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Each preview builds a fresh report and its own viewer window, captioned with the employee
    ''' name from the combo.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmRepPrv As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmRepPrv.Text = "Form-R Preview - " & cboEmployeeName.Text
        crFormR = New FormR
        PopulateFormR()
        frmRepPrv.crsReportViewer.ReportSource = crFormR
        frmRepPrv.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes each control's Text into the report text object of the same purpose through
    ''' SetCrText; crFormR must hold a report first. The seal day, month and year go to three
    ''' separate text objects.
    ''' </summary>
    Private Sub PopulateFormR()
        SetCrText(crFormR, "txtEmployeeName", cboEmployeeName.Text)
        SetCrText(crFormR, "txtApplicantIs", cboApplicantIs.Text)
        SetCrText(crFormR, "txtApplicantName", txtApplicantName.Text)
        SetCrText(crFormR, "txtApplicantOf", txtApplicantOf.Text)
        SetCrText(crFormR, "txtAnEmployee", txtAnEmployee.Text)
        SetCrText(crFormR, "txtHearingDate", mskHearingDate.Text)
        SetCrText(crFormR, "txtPaymentOfGratuity", mskPaymentOfGratuity.Text)
        SetCrText(crFormR, "txtAmountDirectToPay", txtAmountDirectToPay.Text)
        SetCrText(crFormR, "txtSealDay", txtSealDay.Text)
        SetCrText(crFormR, "txtSealMonth", cboSealMonth.Text)
        SetCrText(crFormR, "txtSealYear", txtSealYear.Text)
        SetCrText(crFormR, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crFormR, "txtEmployerAddress", txtEmployerAddress.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once at creation; binding the employee list last is what triggers the first fill of the
    ''' fields.
    ''' </summary>
    Private Sub frmFormR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reposition the Title Label according to the width of Screen
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        ' Centring uses half the form width minus half the label width: a 900-wide form and
        ' 300-wide label put the label at x = 300.
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        lblFiilFromSave.Location = New System.Drawing.Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 52)

        'Color Theme Properites-----------------
        If blnApplyColorTheme = True Then
            ' The themed images are copied from buttons on the default instance of
            ' frmAttaindenceRegForm.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' The employee list: name, two address lines and EmployeeId, as Form M loads it.
        Dim dtEmp As New DataTable
        ' Later code reads these columns by position: 0 is the display name, 1 the first address
        ' line and 3 the EmployeeId; a NULL inside an unguarded + concatenation makes the whole
        ' column NULL in SQL Server.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," & _
                  "Address1+' '+Address2,Address3+' '+City,EmployeeId From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName"
        Dim sqlDaEmp As New SqlDataAdapter(StrSql, cnTpForms)
        ' intDeductorId, the shared id of the current employer, limits the list and is also the
        ' DeductorID in every FormR query.
        sqlDaEmp.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        sqlDaEmp.Fill(dtEmp)
        ' Set before DataSource so the combo shows names as soon as the rows are bound.
        cboEmployeeName.DisplayMember = dtEmp.Columns(0).ColumnName
        ' Binding selects the first employee, which fills the fields through SelectedIndexChanged.
        cboEmployeeName.DataSource = dtEmp
    End Sub

    ''' <summary>
    ''' Puts the defaults for the selected employee: employer details from frmOrganisationIndex,
    ''' the employee's name and address, today's date; every other field is emptied.
    ''' </summary>
    Private Sub ClearFields()
        cboApplicantIs.Text = ""
        ' The applicant defaults to the selected employee, while the employee's employer, taken
        ' from frmOrganisationIndex, goes into txtAnEmployee.
        txtApplicantName.Text = cboEmployeeName.Text
        ' Column 1 of the selected row is the employee's first address line; a NULL becomes an
        ' empty string.
        txtApplicantOf.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1))
        txtAnEmployee.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        mskHearingDate.Text = ""
        mskPaymentOfGratuity.Text = ""
        txtAmountDirectToPay.Text = ""
        ' The seal date defaults to today: "dd" gives a two-digit day such as "07", MonthName
        ' gives the month's name in the current culture, such as "March" for month 3, and the year
        ' is written in full.
        txtSealDay.Text = Format(DateTime.Today, "dd")
        cboSealMonth.Text = MonthName(DateTime.Today.Month)
        txtSealYear.Text = DateTime.Today.Year.ToString
        txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        ' The four employer parts are joined with ", ", so an empty part still leaves its
        ' separator, e.g. "A, , City, State".
        txtEmployerAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text & ", " & frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
    End Sub

    Private Sub cboEmployeeName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.SelectedIndexChanged
        ' SelectedIndex is -1 when the list is empty or unbound; the guard stops the row lookups
        ' below.
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        ' Column 3 is EmployeeId, kept in the shared intEmployeeId so Save and Delete act on the
        ' employee last selected.
        intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)
        ClearFields()
        ' Loading after ClearFields lets a saved row override the defaults, while an employee
        ' without one keeps them.
        LoadFormR(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Fills the fields from the saved FormR row of one employer and employee, if there is one, and
    ''' shows lblFiilFromSave only in that case; errors are logged and the fields keep their
    ''' defaults.
    ''' </summary>
    Private Sub LoadFormR(ByVal intEmpId As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM dbo.[FormR] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDedID)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmpId)
            ' An earlier reader still open on the connection would make ExecuteReader fail, so it
            ' is closed first.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The nchar columns come back padded, so every value is trimmed.
            If sqlReaderTPForms.Read Then
                ' ToString turns a NULL column into an empty string, so missing values clear the
                ' field.
                cboApplicantIs.Text = Trim(sqlReaderTPForms("ApplicantIs").ToString)
                txtApplicantName.Text = Trim(sqlReaderTPForms("ApplicantName").ToString)
                txtApplicantOf.Text = Trim(sqlReaderTPForms("ApplicantOf").ToString)
                txtAnEmployee.Text = Trim(sqlReaderTPForms("AnEmployee").ToString)
                mskHearingDate.Text = Trim(sqlReaderTPForms("HearingDate").ToString)
                mskPaymentOfGratuity.Text = Trim(sqlReaderTPForms("PaymentOfGratuity").ToString)
                txtAmountDirectToPay.Text = Trim(sqlReaderTPForms("AmountDirectToPay").ToString)
                txtSealDay.Text = Trim(sqlReaderTPForms("SealDay").ToString)
                cboSealMonth.Text = Trim(sqlReaderTPForms("SealMonth").ToString)
                txtSealYear.Text = Trim(sqlReaderTPForms("SealYear").ToString)
                txtEmployerName.Text = Trim(sqlReaderTPForms("EmployerName").ToString)
                txtEmployerAddress.Text = Trim(sqlReaderTPForms("EmployerAddress").ToString)
                lblFiilFromSave.Visible = True
            Else
                lblFiilFromSave.Visible = False
            End If
        Catch ex As Exception
            LogError(ex.Message, "LoadFormR", True)
        Finally
            ' Closing the reader in Finally frees the shared connection whether the read succeeded
            ' or failed.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        SaveFormR()
        ' Reloading after a good save shows the stored values and turns the saved-row label on.
        If Not blnSaveFailed Then LoadFormR(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Deletes the saved row of this employer and employee and inserts the fields, in one batch.
    ''' </summary>
    Private Sub SaveFormR()
        ' DELETE and INSERT run as one command text inside one transaction, so a failed insert
        ' leaves the earlier row intact.
        Dim sqlCmdFormR As SqlCommand
        Dim sqlTran As SqlTransaction = Nothing
        ' Reset first so an earlier failure does not suppress the reload after this save.
        blnSaveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            StrSql = "DELETE FROM dbo.[FormR] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            StrSql &= vbCrLf & "INSERT INTO dbo.[FormR] "
            StrSql &= "(EmployeeName,ApplicantIs,ApplicantName,ApplicantOf,AnEmployee,HearingDate,PaymentOfGratuity,AmountDirectToPay,SealDay,SealMonth,SealYear,EmployerName,EmployerAddress,DeductorID,EmployeeID) "
            StrSql &= "VALUES (@EmployeeName,@ApplicantIs,@ApplicantName,@ApplicantOf,@AnEmployee,@HearingDate,@PaymentOfGratuity,@AmountDirectToPay,@SealDay,@SealMonth,@SealYear,@EmployerName,@EmployerAddress,@DeductorID,@EmployeeID)"
            sqlTran = cnTpForms.BeginTransaction()
            sqlCmdFormR = New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' Every field is stored as its control's text, including the masked dates and the seal
            ' month name.
            sqlCmdFormR.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            sqlCmdFormR.Parameters.AddWithValue("@ApplicantIs", cboApplicantIs.Text)
            sqlCmdFormR.Parameters.AddWithValue("@ApplicantName", txtApplicantName.Text)
            sqlCmdFormR.Parameters.AddWithValue("@ApplicantOf", txtApplicantOf.Text)
            sqlCmdFormR.Parameters.AddWithValue("@AnEmployee", txtAnEmployee.Text)
            sqlCmdFormR.Parameters.AddWithValue("@HearingDate", mskHearingDate.Text)
            sqlCmdFormR.Parameters.AddWithValue("@PaymentOfGratuity", mskPaymentOfGratuity.Text)
            sqlCmdFormR.Parameters.AddWithValue("@AmountDirectToPay", txtAmountDirectToPay.Text)
            sqlCmdFormR.Parameters.AddWithValue("@SealDay", txtSealDay.Text)
            sqlCmdFormR.Parameters.AddWithValue("@SealMonth", cboSealMonth.Text)
            sqlCmdFormR.Parameters.AddWithValue("@SealYear", txtSealYear.Text)
            sqlCmdFormR.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
            sqlCmdFormR.Parameters.AddWithValue("@EmployerAddress", txtEmployerAddress.Text)
            sqlCmdFormR.Parameters.AddWithValue("@DeductorID", intDeductorId)
            ' The key comes from the shared ids set when the employee was chosen, the same pair
            ' the DELETE above matches.
            sqlCmdFormR.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdFormR.ExecuteNonQuery()
            sqlTran.Commit()

            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            blnSaveFailed = True
            ' Rollback runs only when a transaction was begun and is still usable; its Connection
            ' is Nothing once it is not.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            LogError(ex.Message, "SaveFormR", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Print shares PopulateFormR with Preview but passes the report to frmPrint through the shared
    ''' FormToPrint.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormR
        bytePrintForm = Print_Forms.None

        ' crFormR and FormToPrint refer to one object, so the report frmPrint prints is the one filled here.
        crFormR = FormToPrint
        PopulateFormR()

        ' frmPrint is shown only after the report is filled, so it starts with the complete text.
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With no employee selected there is no key, so nothing is deleted.
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        ' Deletes only the saved row; the fields go back to their defaults.
        StrSql = "DELETE FROM dbo.[FormR] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        ' Deletes only the row for the current employer and employee, outside any transaction.
        sqlCmdTPForms.ExecuteNonQuery()

        ' The defaults are rebuilt for the still-selected employee, and the label is hidden
        ' because no saved row remains.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Data Deleted")
        cboEmployeeName.Focus()
    End Sub
End Class
