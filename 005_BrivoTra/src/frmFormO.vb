Imports System.Data.SqlClient

''' <summary>
''' Form O: the controlling authority's notice to appear at a hearing of a gratuity claim.
''' One row per employer (DeductorID) and employee (EmployeeID) is kept in dbo.[FormO]; saving
''' replaces it. Preview and Print copy the fields into the FormO report's text objects.
''' </summary>
Public Class frmFormO
    ''' <summary>
    ''' Report the text objects are written to. Preview puts a new FormO here on each click, and
    ''' Print points it at the FormToPrint object, so PopulateFormO fills whichever report was
    ''' assigned last.
    ''' </summary>
    Dim crFormO As FormO
    ''' <summary>
    ''' SaveFormO sets this on every call: False at the start, True if any step throws.
    ''' btnSave_Click reads it to decide whether to reload the stored row.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Setting MdiParent after InitializeComponent makes each new instance open inside
    ''' frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Builds a new FormO report on every click, so the preview shows the fields as they stand now,
    ''' saved or not.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmRepPrv As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmRepPrv.Text = "Form-O Preview - " & cboEmployeeName.Text
        crFormO = New FormO
        PopulateFormO()
        frmRepPrv.crsReportViewer.ReportSource = crFormO
        frmRepPrv.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies each field by name into the matching text object of crFormO, so crFormO must already
    ''' be assigned; Preview and Print both assign it first. Combo boxes pass their displayed text,
    ''' so a month or session that was typed prints as typed.
    ''' </summary>
    Private Sub PopulateFormO()
        SetCrText(crFormO, "txtEmployeeName", cboEmployeeName.Text)
        SetCrText(crFormO, "txtApplicantIs", cboApplicantIs.Text)
        SetCrText(crFormO, "txtApplicantName", txtApplicantName.Text)
        SetCrText(crFormO, "txtAppearingDay", txtAppearingDay.Text)
        SetCrText(crFormO, "txtAppearingMonth", cboAppearingMonth.Text)
        SetCrText(crFormO, "txtAppearingYear", txtAppearingYear.Text)
        SetCrText(crFormO, "txtAppearingTime", txtAppearingTime.Text)
        SetCrText(crFormO, "txtAppearingSession", cboAppearingSession.Text)
        SetCrText(crFormO, "txtAppearingPlace", txtAppearingPlace.Text)
        SetCrText(crFormO, "txtSealDay", txtSealDay.Text)
        SetCrText(crFormO, "txtSealMonth", cboSealMonth.Text)
        SetCrText(crFormO, "txtSealYear", txtSealYear.Text)
        SetCrText(crFormO, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crFormO, "txtEmployerAddress", txtEmployerAddress.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres each title label across the form: x is half the form width minus half the label
    ''' width. For example, a 900-wide form and a 300-wide label give x = 300.
    ''' </summary>
    Private Sub frmFormO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reposition the Title Label according to the width of Screen
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' Sits under the two titles. LoadFormO shows it only when the fields were filled from a
        ' stored row.
        lblFiilFromSave.Location = New System.Drawing.Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 52)

        'Color Theme Properites-----------------
        If blnApplyColorTheme = True Then
            ' With the colour theme on, the panel and buttons take background images from controls
            ' of frmAttaindenceRegForm.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' The employee list: name, two address lines and EmployeeId, as Form M loads it.
        Dim dtEmp As New DataTable
        ' Column order matters. DisplayMember is column 0, and
        ' cboEmployeeName_SelectedIndexChanged reads EmployeeId as column 3 of the bound row.
        ' MiddleName and LastName pass through Isnull, so a missing part leaves extra spaces in
        ' the name.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," & _
                  "Address1+' '+Address2,Address3+' '+City,EmployeeId From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName"
        Dim sqlDaEmp As New SqlDataAdapter(StrSql, cnTpForms)
        sqlDaEmp.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        sqlDaEmp.Fill(dtEmp)
        ' The computed name column has no alias, so its name is taken from Columns(0) rather than
        ' written out.
        cboEmployeeName.DisplayMember = dtEmp.Columns(0).ColumnName
        ' Binding selects the first employee, which fills the fields through SelectedIndexChanged.
        cboEmployeeName.DataSource = dtEmp
    End Sub

    ''' <summary>
    ''' Puts the defaults for the selected employee: employer details and the place of appearing from
    ''' frmOrganisationIndex, the employee's name as applicant, today's date as the seal date; every
    ''' other field is emptied.
    ''' </summary>
    Private Sub ClearFields()
        cboApplicantIs.Text = ""
        ' The applicant defaults to the selected employee's name. This only works because the
        ' selection has changed before ClearFields runs.
        txtApplicantName.Text = cboEmployeeName.Text
        txtAppearingDay.Text = ""
        ' SelectedIndex -1 clears the month and session lists rather than picking their first
        ' entries.
        cboAppearingMonth.SelectedIndex = -1
        txtAppearingYear.Text = ""
        txtAppearingTime.Text = ""
        cboAppearingSession.SelectedIndex = -1
        txtAppearingPlace.Text = frmOrganisationIndex.cboCity.Text
        ' The seal date is split over three fields: the day as two digits (day 5 gives "05"), the
        ' month as its name from MonthName, and the year as four digits.
        txtSealDay.Text = Format(DateTime.Today, "dd")
        cboSealMonth.Text = MonthName(DateTime.Today.Month)
        txtSealYear.Text = DateTime.Today.Year.ToString
        ' Joins the organisation's first, middle and last names with single spaces; an empty
        ' middle name leaves two spaces between the others.
        txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEmployerAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text & ", " & frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
    End Sub

    ''' <summary>
    ''' Runs on every selection, including the one the DataSource binding makes during Load.
    ''' </summary>
    Private Sub cboEmployeeName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.SelectedIndexChanged
        ' -1 occurs when the list is empty or the selection is cleared; the form is then left
        ' untouched.
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        ' Each item is a row of the bound table, and index 3 is EmployeeId. Save, Delete and the
        ' reload all use intEmployeeId, so they act on the employee selected last.
        intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)
        ' Defaults first, then the stored row. Without a stored row the defaults stay; with one,
        ' every field is overwritten. In the reverse order the defaults would replace the saved
        ' values.
        ClearFields()
        LoadFormO(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Save deletes before inserting, so one row per employer and employee is expected. If there
    ''' were more, only the first one read is used.
    ''' </summary>
    Private Sub LoadFormO(ByVal intEmpId As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM dbo.[FormO] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDedID)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmpId)
            ' The reader is shared; any earlier one is closed first because an open reader on
            ' cnTpForms would make ExecuteReader fail.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The nchar columns come back padded, so every value is trimmed.
            If sqlReaderTPForms.Read Then
                cboApplicantIs.Text = Trim(sqlReaderTPForms("ApplicantIs").ToString)
                txtApplicantName.Text = Trim(sqlReaderTPForms("ApplicantName").ToString)
                txtAppearingDay.Text = Trim(sqlReaderTPForms("AppearingDay").ToString)
                cboAppearingMonth.Text = Trim(sqlReaderTPForms("AppearingMonth").ToString)
                txtAppearingYear.Text = Trim(sqlReaderTPForms("AppearingYear").ToString)
                txtAppearingTime.Text = Trim(sqlReaderTPForms("AppearingTime").ToString)
                cboAppearingSession.Text = Trim(sqlReaderTPForms("AppearingSession").ToString)
                txtAppearingPlace.Text = Trim(sqlReaderTPForms("AppearingPlace").ToString)
                txtSealDay.Text = Trim(sqlReaderTPForms("SealDay").ToString)
                cboSealMonth.Text = Trim(sqlReaderTPForms("SealMonth").ToString)
                txtSealYear.Text = Trim(sqlReaderTPForms("SealYear").ToString)
                txtEmployerName.Text = Trim(sqlReaderTPForms("EmployerName").ToString)
                txtEmployerAddress.Text = Trim(sqlReaderTPForms("EmployerAddress").ToString)
                ' Tells the user the values on screen came from the stored row.
                lblFiilFromSave.Visible = True
            Else
                ' No stored row, so the fields keep the defaults ClearFields put.
                lblFiilFromSave.Visible = False
            End If
        Catch ex As Exception
            ' On a read error the fields keep whatever was set before the exception, mostly the
            ' defaults.
            LogError(ex.Message, "LoadFormO", True)
        Finally
            ' The reader is closed on every path, leaving the shared connection free for the next
            ' command.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Nothing is saved without a selected employee, since intEmployeeId would not belong to
        ' any row of the list.
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        SaveFormO()
        ' Reloads only after a successful save, so the label comes on and the fields show the
        ' values as stored and trimmed.
        If Not blnSaveFailed Then LoadFormO(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Deletes the saved row of this employer and employee and inserts the fields, in one batch.
    ''' </summary>
    Private Sub SaveFormO()
        Dim sqlCmdFormO As SqlCommand
        Dim sqlTran As SqlTransaction = Nothing
        blnSaveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Delete and insert run as one command text, which replaces the row: saving twice
            ' still leaves a single row for this employer and employee.
            StrSql = "DELETE FROM dbo.[FormO] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            StrSql &= vbCrLf & "INSERT INTO dbo.[FormO] "
            StrSql &= "(EmployeeName,ApplicantIs,ApplicantName,AppearingDay,AppearingMonth,AppearingYear,AppearingTime,AppearingSession,AppearingPlace,SealDay,SealMonth,SealYear,EmployerName,EmployerAddress,DeductorID,EmployeeID) "
            StrSql &= "VALUES (@EmployeeName,@ApplicantIs,@ApplicantName,@AppearingDay,@AppearingMonth,@AppearingYear,@AppearingTime,@AppearingSession,@AppearingPlace,@SealDay,@SealMonth,@SealYear,@EmployerName,@EmployerAddress,@DeductorID,@EmployeeID)"
            ' The transaction makes delete and insert all or nothing. If the insert fails, the
            ' rollback restores the previous row.
            sqlTran = cnTpForms.BeginTransaction()
            ' The command has to carry sqlTran, because cnTpForms now has a pending local
            ' transaction.
            sqlCmdFormO = New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' EmployeeName is stored from the combo text, but LoadFormO does not read it back.
            sqlCmdFormO.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            sqlCmdFormO.Parameters.AddWithValue("@ApplicantIs", cboApplicantIs.Text)
            sqlCmdFormO.Parameters.AddWithValue("@ApplicantName", txtApplicantName.Text)
            sqlCmdFormO.Parameters.AddWithValue("@AppearingDay", txtAppearingDay.Text)
            sqlCmdFormO.Parameters.AddWithValue("@AppearingMonth", cboAppearingMonth.Text)
            sqlCmdFormO.Parameters.AddWithValue("@AppearingYear", txtAppearingYear.Text)
            sqlCmdFormO.Parameters.AddWithValue("@AppearingTime", txtAppearingTime.Text)
            sqlCmdFormO.Parameters.AddWithValue("@AppearingSession", cboAppearingSession.Text)
            sqlCmdFormO.Parameters.AddWithValue("@AppearingPlace", txtAppearingPlace.Text)
            sqlCmdFormO.Parameters.AddWithValue("@SealDay", txtSealDay.Text)
            sqlCmdFormO.Parameters.AddWithValue("@SealMonth", cboSealMonth.Text)
            sqlCmdFormO.Parameters.AddWithValue("@SealYear", txtSealYear.Text)
            sqlCmdFormO.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
            sqlCmdFormO.Parameters.AddWithValue("@EmployerAddress", txtEmployerAddress.Text)
            ' DeductorID and EmployeeID are both the key the DELETE matches and values the INSERT
            ' writes, so the row LoadFormO finds is the one written here.
            sqlCmdFormO.Parameters.AddWithValue("@DeductorID", intDeductorId)
            sqlCmdFormO.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdFormO.ExecuteNonQuery()
            sqlTran.Commit()

            ' Shown only after Commit, so the message means the row is stored.
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Makes btnSave_Click skip the reload, so the user's unsaved input stays on screen.
            blnSaveFailed = True
            ' Connection becomes Nothing once a transaction is committed or rolled back. A failure
            ' after Commit, or before BeginTransaction, therefore skips Rollback.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            LogError(ex.Message, "SaveFormO", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' Each print gets a new report object, held in the shared FormToPrint.
        FormToPrint = New FormO
        ' The report object itself is handed over in FormToPrint, and bytePrintForm is set to
        ' Print_Forms.None rather than to a form-specific member.
        bytePrintForm = Print_Forms.None

        ' crFormO and FormToPrint refer to one object, so the report frmPrint prints is the one filled here.
        crFormO = FormToPrint
        PopulateFormO()

        ' frmPrint is shown only after PopulateFormO has filled the report.
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With no selection, intEmployeeId may not match the list, so nothing is deleted.
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        ' Deletes only the saved row; the fields go back to their defaults.
        StrSql = "DELETE FROM dbo.[FormO] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        ' Removes the stored row of this employer and employee; nothing else in dbo.[FormO] is
        ' touched.
        sqlCmdTPForms.ExecuteNonQuery()

        ' The fields go back to the same defaults a fresh selection without a stored row would
        ' give.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Data Deleted")
        cboEmployeeName.Focus()
    End Sub
End Class
