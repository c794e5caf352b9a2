' Edits one Form M record per employee of the current deductor, stored in table FormM and keyed by
' DeductorID and EmployeeID. On load, the form fills the establishment fields from
' frmOrganisationIndex and fills the applicant list from EmployeeInfo. Choosing an applicant sets
' the shared intEmployeeId and loads any saved record for it. Save replaces the row and then
' reloads it. Preview and Print copy the on-screen text into a FormM report object through
' PopulateFormM. Reads and deletes reuse the shared cnTpForms connection and sqlReaderTPForms
' reader, which is closed before each new command.
Imports System.Data.SqlClient

Public Class frmFormM
    ''' <summary>
    ''' Report object that PopulateFormM writes into; Preview and Print each point it at a new FormM
    ''' first.
    ''' </summary>
    Dim crFormM As FormM
    ''' <summary>
    ''' Set by SaveFormM so the Save button skips the reload when the save threw.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Setting MdiParent makes the form open inside the main window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmTaxProMainForm


    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Each preview gets its own viewer window, titled with the applicant shown in the combo.
        Dim frmRepPrv As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmRepPrv.Text = "Form-M Preview - " & cboApplicantName.Text
        'Populate Report
        crFormM = Nothing
        ' A new report each time keeps values from an earlier preview out of this one.
        crFormM = New FormM
        PopulateFormM()

        'End Population of The Report

        frmRepPrv.crsReportViewer.ReportSource = crFormM
        frmRepPrv.Show()
        Me.Cursor = Cursors.Default


        'End of Crystal Report View
    End Sub
    ''' <summary>
    ''' Hands each screen value to SetCrText under a report field name. The two applicant address
    ''' boxes are joined with ", ", so an empty second box still leaves a trailing ", ". The same
    ''' reasons text goes to both txtReason1 and txtReason2.
    ''' </summary>
    Private Sub PopulateFormM()
        SetCrText(crFormM, "txtApplicantName", cboApplicantName.Text)
        SetCrText(crFormM, "txtApplicantAddress", txtApplicantAddress.Text & ", " & txtApplicantAddress2.Text)
        SetCrText(crFormM, "txtForm", txtForm.Text)
        SetCrText(crFormM, "txtReason1", txtReasons.Text)
        SetCrText(crFormM, "txtReason2", txtReasons.Text)
        SetCrText(crFormM, "txtPlace", txtPlace.Text)
        SetCrText(crFormM, "txtDate", txtDate.Text)
        SetCrText(crFormM, "txtNameofEstablishment", txtNameofEstablishment.Text)
        SetCrText(crFormM, "txtAddressofEstablishment1", txtEstablishmentAddress.Text)
        SetCrText(crFormM, "txtAddressofEstablishment2", txtEstablishmentAddress2.Text)
        SetCrText(crFormM, "txtAddressofEstablishment3", txtEstablishmentAddress3.Text)


    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reposition the Title Label according to the width of Screen
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        ' Centres the title labels across the form width; for example, a form 800 wide and a label
        ' 200 wide give x = 300.
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        lblFiilFromSave.Location = New System.Drawing.Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 52)
        '===========================================================

        'Color Theme Properites-----------------
        If blnApplyColorTheme = True Then
            ' With the theme on, backgrounds are borrowed from controls on frmAttaindenceRegForm.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        '---------------------------------------------
        ClearFields()

        ' The establishment fields come from the organisation screen, not from the database. An
        ' empty middle name leaves two spaces between first and last name.
        txtNameofEstablishment.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text

        'Load AssesseeName----------------------
        Dim sqlDaEmp As New SqlClient.SqlDataAdapter
        Dim dsEmp As New DataSet
        Dim dtEmp As New DataTable
        ' Column 0 is the display name, column 1 the first address line, column 2 the second
        ' address line and column 3 EmployeeId; the combo handler reads the later columns by
        ' position. ISNULL keeps a missing middle or last name from nulling the whole name, but
        ' the address concatenations become NULL if any part is NULL.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," & _
                  "Address1+' '+Address2,Address3+' '+City,EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " Order By FirstName"

        Dim sqlCmdEmp As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sqlCmdEmp.Fill(dsEmp, "EmpList")
        dtEmp = dsEmp.Tables(0)
        cboApplicantName.DataSource = dtEmp
        cboApplicantName.DisplayMember = dtEmp.Columns(0).ColumnName
        ' Takes column 3 (EmployeeId) of the selected row, so later loads and saves target that
        ' employee; an empty list leaves intEmployeeId unchanged.
        If cboApplicantName.SelectedIndex >= 0 Then intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(3)
        txtDate.Text = Format(DateTime.Today, "dd/MM/yyyy")
        txtPlace.Text = frmOrganisationIndex.cboCity.Text

        '---------------------------------------

    End Sub
    ''' <summary>
    ''' Fills the form from the saved FormM row for the given employee and deductor. If several rows
    ''' match, the last one read wins. With no row, it hides the "filled from save" label and clears
    ''' the form and reason fields, but the address fields keep their current values.
    ''' </summary>
    Private Sub LoadFormM(ByVal intEmpId As Integer, ByVal intDedID As Integer)
        Try

            StrSql = "SELECT * FROM  dbo.[FormM] " & _
                     "WHERE DeductorID=" & intDedID.ToString & "AND EmployeeID=" & intEmpId.ToString
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader must be closed before a new one is opened on the same connection.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then

                While sqlReaderTPForms.Read
                    ' Records which employee the loaded row belongs to in the shared
                    ' intFormMAssesseeNo.
                    intFormMAssesseeNo = sqlReaderTPForms("EmployeeID")
                    ' Each NULL column becomes an empty string, so the text boxes never receive
                    ' DBNull.
                    Me.txtForm.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicationForm")) = True, "", sqlReaderTPForms("ApplicationForm"))
                    Me.txtReasons.Text = IIf(IsDBNull(sqlReaderTPForms("ReasonsOfRejectingClaim")) = True, "", sqlReaderTPForms("ReasonsOfRejectingClaim"))
                    Me.cboApplicantName.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantName")) = True, "", sqlReaderTPForms("ApplicantName"))
                    Me.txtApplicantAddress.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress1")) = True, "", sqlReaderTPForms("ApplicantAddress1"))
                    Me.txtApplicantAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress2")) = True, "", sqlReaderTPForms("ApplicantAddress2"))
                    Me.txtNameofEstablishment.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")) = True, "", sqlReaderTPForms("EstablishmentName"))
                    Me.txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress1")) = True, "", sqlReaderTPForms("EstAddress1"))
                    Me.txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress2")) = True, "", sqlReaderTPForms("EstAddress2"))
                    Me.txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress3")) = True, "", sqlReaderTPForms("EstAddress3"))
                    lblFiilFromSave.Visible = True
                End While
            Else
                lblFiilFromSave.Visible = False
                ClearFields()
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on success and on error, so the shared reader is never left open for the next
            ' command.
            sqlReaderTPForms.Close()

        End Try

    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveFormM()
        ' Reloading after a good save shows the "filled from save" label for the row just written.
        If Not blnSaveFailed Then LoadFormM(intEmployeeId, intDeductorId)
    End Sub
    ''' <summary>
    ''' Replaces the employee's row by deleting it and inserting the current screen values, both
    ''' inside one transaction. If the insert fails, the rollback restores the old row.
    ''' </summary>
    Private Sub SaveFormM()
        Dim sqlCmdFormM As SqlCommand
        Dim sqlTrFormM As SqlTransaction = Nothing
        blnSaveFailed = False

        Try
            Me.Cursor = Cursors.WaitCursor
            sqlTrFormM = cnTpForms.BeginTransaction()
            StrSql = "DELETE FROM dbo.[FormM] WHERE DeductorID=" & intDeductorId.ToString & "AND EmployeeID=" & intEmployeeId.ToString
            sqlCmdFormM = New SqlCommand(StrSql, cnTpForms, sqlTrFormM)
            ' ExecuteReader with an immediate Close just runs the DELETE; no rows are read.
            sqlCmdFormM.ExecuteReader.Close()

            StrSql = "INSERT INTO dbo.[FormM] "
            StrSql &= "(ApplicationForm,ReasonsOfRejectingClaim,ApplicantName,ApplicantAddress1,ApplicantAddress2,"
            StrSql &= "EstablishmentName,EstAddress1,EstAddress2,EstAddress3,DeductorID,EmployeeID) "
            StrSql &= " VALUES (@ApplicationForm, @ReasonsOfRejectingClaim, @ApplicantName, @ApplicantAddress1, @ApplicantAddress2, @EstablishmentName, @EstAddress1, @EstAddress2, @EstAddress3, @DeductorID, @EmployeeID)"

            sqlCmdFormM = New SqlCommand(StrSql, cnTpForms, sqlTrFormM)
            sqlCmdFormM.Parameters.AddWithValue("@ApplicationForm", txtForm.Text)
            sqlCmdFormM.Parameters.AddWithValue("@ReasonsOfRejectingClaim", txtReasons.Text)
            sqlCmdFormM.Parameters.AddWithValue("@ApplicantName", cboApplicantName.Text)
            sqlCmdFormM.Parameters.AddWithValue("@ApplicantAddress1", txtApplicantAddress.Text)
            sqlCmdFormM.Parameters.AddWithValue("@ApplicantAddress2", txtApplicantAddress2.Text)
            sqlCmdFormM.Parameters.AddWithValue("@EstablishmentName", txtNameofEstablishment.Text)
            sqlCmdFormM.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
            sqlCmdFormM.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
            sqlCmdFormM.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
            ' Both IDs are sent as text parameters.
            sqlCmdFormM.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            sqlCmdFormM.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            sqlCmdFormM.ExecuteNonQuery()
            sqlTrFormM.Commit()
            ' Clearing the reference after Commit stops the Catch block from trying to roll back a
            ' committed transaction.
            sqlTrFormM = Nothing

            MsgBox("Data Saved", MsgBoxStyle.Information)


        Catch ex As Exception
            blnSaveFailed = True
            ' Connection becomes Nothing once a transaction is finished, so this check avoids
            ' calling Rollback on a completed transaction.
            If sqlTrFormM IsNot Nothing AndAlso sqlTrFormM.Connection IsNot Nothing Then sqlTrFormM.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Me.Cursor = Cursors.Default
            sqlReaderTPForms.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Resets only the form and reasons fields, plus the date (dd/MM/yyyy) and place; the name and
    ''' address fields are left as they are.
    ''' </summary>
    Private Sub ClearFields()
        txtForm.Text = ""
        txtReasons.Text = ""
        txtDate.Text = Format(DateTime.Today, "dd/MM/yyyy")
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' FormToPrint is shared with frmPrint; pointing crFormM at the same object lets
        ' PopulateFormM fill the report that frmPrint prints.
        FormToPrint = New FormM
        bytePrintForm = Print_Forms.None


        'Populate FormM
        crFormM = Nothing
        crFormM = FormToPrint
        PopulateFormM()

        frmPrint.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs on every text change, including typing. It clears first so one applicant's form and
    ''' reasons don't carry over, then stops if the text matches no list entry.
    ''' </summary>
    Private Sub cboApplicantName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicantName.TextChanged
        ClearFields()
        If cboApplicantName.SelectedIndex < 0 Then Exit Sub

        ' Columns 1 and 2 of the bound row hold the two address lines; a NULL address becomes an
        ' empty string.
        Me.txtApplicantAddress.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(1)) = True, "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(1))
        Me.txtApplicantAddress2.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(2)) = True, "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(2))

        intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(3)

        ' Loading here means switching applicants immediately shows that employee's saved Form M,
        ' if one exists.
        LoadFormM(intEmployeeId, intDeductorId)
        cboApplicantName.Focus()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Removes the row for the current employee and deductor directly, with no transaction or
        ' confirmation. The screen is then cleared the same way as when no saved row exists.
        StrSql = "DELETE FROM dbo.[FormM] WHERE DeductorID=" & intDeductorId.ToString & "AND EmployeeID=" & intEmployeeId.ToString
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()


        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        cboApplicantName.Focus()

    End Sub
End Class
