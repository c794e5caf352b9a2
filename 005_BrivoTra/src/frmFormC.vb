''' <summary>
''' Edits, stores, previews and prints one FormC record for the deductor held in the shared
''' intDeductorId. On load, LoadFormC reads the stored row into the text boxes, or clears them when
''' no row exists. Saving replaces the row by deleting and reinserting inside one transaction, then
''' reloads it. Preview and Print each build a FormC report object in crFormC and fill it from the
''' text boxes through PopulateFormC, which writes into whatever crFormC references at that moment.
''' The shared connection cnTpForms and reader sqlReaderTPForms are reused here, so the load and
''' delete steps close the reader before running a new command.
''' </summary>
Public Class frmFormC
    ''' <summary>
    ''' Report instance most recently built by preview or print; PopulateFormC writes its fields
    ''' into this object, so it must be assigned before that call.
    ''' </summary>
    Private crFormC As FormC
    Dim blnLoadForm As Boolean
    ''' <summary>
    ''' Set False at the start of SaveFormC and True only after the commit, so btnSave_Click reloads
    ''' only after a successful save.
    ''' </summary>
    Dim blnFormCSaved As Boolean
    ''' <summary>
    ''' Makes the form open as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        Dim frm As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        frm.Text = "Form-C Preview - " & Me.txtEstablishmentName.Text
        ' A fresh FormC is created for every preview, so no field values carry over from an
        ' earlier preview or print.
        crFormC = Nothing
        crFormC = New FormC
        Call PopulateFormC()
        frm.crsReportViewer.ReportSource = crFormC
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub PopulateFormC()

        ' Each call passes the report, a field name and the text for it, read straight from the
        ' text boxes at the moment of the call.
        SetCrText(crFormC, "txtWithEffectFrom", txtWithEffectFrom.Text)
        SetCrText(crFormC, "txtEstablishmentName", Me.txtEstablishmentName.Text)
        ' Joins the three address boxes with ", " into one field; blank boxes still leave their
        ' separators, e.g. "A", "" and "C" give "A, , C".
        SetCrText(crFormC, "txtEstablishmentAddress", Me.txtEstablishmentAddress.Text & ", " & Me.txtEstablishmentAddress2.Text & ", " & Me.txtEstablishmentAddress3.Text)
        SetCrText(crFormC, "txtHeadOfficeName", Me.txtHeadOfficeName.Text)
        SetCrText(crFormC, "txtHeadOfficeAddress", Me.txtHeadOfficeAddress.Text & ", " & Me.txtHeadOfficeAddress2.Text & ", " & Me.txtHeadOfficeAddress3.Text)
        ' The separator here is " , ", with a space before the comma, unlike the address lines.
        SetCrText(crFormC, "txtEmployerNameAndDesignation", Me.txtEmployerName.Text & " , " & Me.txtEmployerDesignation.Text)
        SetCrText(crFormC, "txtNoOfPersonInEmployment", Me.txtNoOfPersonsInEmployment.Text)
        SetCrText(crFormC, "txtNoOfEmpEntitledToGratuity", Me.txtNoOfEmpEntitledToGratuity.Text)
        ' " /-" is appended to whatever the box holds, e.g. "5000" prints as "5000 /-"; an empty
        ' box prints as " /-".
        SetCrText(crFormC, "txtGratuityAmountInvolved", Me.txtAmountOfGratuity.Text & " /-")
        SetCrText(crFormC, "txtPlace", Me.txtPlace.Text)
        SetCrText(crFormC, "txtDate", Me.txtDate.Text)
        SetCrText(crFormC, "txtCAAddress1", Me.txtCAAddress.Text)
        SetCrText(crFormC, "txtCAAddress2", Me.txtCAAddress2.Text)
        SetCrText(crFormC, "txtCAAddress3", Me.txtCAAddress3.Text)

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Centres each label: x is half the form width minus half the label width, e.g. a form 800
        ' wide and a label 200 wide gives x = 300.
        Me.Label2.Location = New Point(Me.Width / 2 - Me.Label2.Width / 2, 5)
        Me.Label3.Location = New Point(Me.Width / 2 - Me.Label3.Width / 2, 29)
        Me.lblFillFromMaster.Location = New Point(Me.Width / 2 - Me.lblFillFromMaster.Width / 2, 46)

        ' With the theme on, background images are copied from controls on frmAttaindenceRegForm.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromMaster.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' Loads the stored record for the current deductor before focus is set on the first box.
        LoadFormC(intDeductorId)
        Me.txtWithEffectFrom.Focus()

    End Sub
    Private Sub LoadFormC(ByVal intAssesseeNo As Integer)
        Try

            ' The query filters on the shared intDeductorId.
            StrSql = "SELECT * FROM  [FormC] WHERE DeductorID=" & intDeductorId.ToString
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed first because, by default, a connection cannot run a new
            ' command while another reader on it is still open.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                ' If several rows share the DeductorID, each overwrites the boxes and the last row
                ' read wins; SaveFormC deletes before inserting so that only one row is normally
                ' left.
                While sqlReaderTPForms.Read
                    intFormCAssesseeNo = sqlReaderTPForms("DeductorID")
                    ' NULL columns become empty text, while other values are converted to their
                    ' string form for the box.
                    Me.txtWithEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms("CloseWithEffectFrom")), "", sqlReaderTPForms("CloseWithEffectFrom"))
                    Me.txtHeadOfficeName.Text = IIf(IsDBNull(sqlReaderTPForms("HeadOfficeName")), "", sqlReaderTPForms("HeadOfficeName"))
                    Me.txtHeadOfficeAddress.Text = IIf(IsDBNull(sqlReaderTPForms("HeadOfficeAddress1")), "", sqlReaderTPForms("HeadOfficeAddress1"))
                    Me.txtHeadOfficeAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("HeadOfficeAddress2")), "", sqlReaderTPForms("HeadOfficeAddress2"))
                    Me.txtHeadOfficeAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("HeadOfficeAddress3")), "", sqlReaderTPForms("HeadOfficeAddress3"))
                    Me.txtNoOfPersonsInEmployment.Text = IIf(IsDBNull(sqlReaderTPForms("NoOfPersonsInEmployment")), "", sqlReaderTPForms("NoOfPersonsInEmployment"))
                    Me.txtNoOfEmpEntitledToGratuity.Text = IIf(IsDBNull(sqlReaderTPForms("NoOfEmpEntitledToGratuity")), "", sqlReaderTPForms("NoOfEmpEntitledToGratuity"))
                    Me.txtAmountOfGratuity.Text = IIf(IsDBNull(sqlReaderTPForms("AmountOfGratuity")), "", sqlReaderTPForms("AmountOfGratuity"))
                    Me.txtCAAddress.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress1")), "", sqlReaderTPForms("CAAddress1"))
                    Me.txtCAAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress2")), "", sqlReaderTPForms("CAAddress2"))
                    Me.txtCAAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress3")), "", sqlReaderTPForms("CAAddress3"))
                    Me.txtPlace.Text = IIf(IsDBNull(sqlReaderTPForms("Place")), "", sqlReaderTPForms("Place"))
                    Me.txtDate.Text = IIf(IsDBNull(sqlReaderTPForms("Date")), "", sqlReaderTPForms("Date"))
                    Me.txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")), "", sqlReaderTPForms("EstablishmentName"))
                    Me.txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress1")), "", sqlReaderTPForms("EstAddress1"))
                    Me.txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress2")), "", sqlReaderTPForms("EstAddress2"))
                    Me.txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress3")), "", sqlReaderTPForms("EstAddress3"))
                    Me.txtEmployerName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerName")), "", sqlReaderTPForms("EmployerName"))
                    Me.txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerDesignation")), "", sqlReaderTPForms("EmployerDesignation"))

                    ' The label is shown only when a stored record was found; the Else branch
                    ' hides it.
                    lblFillFromMaster.Visible = True
                End While
            Else
                ' With no stored row, every box is blanked except place and date, which
                ' ClearFields sets to defaults.
                Call ClearFields()
                lblFillFromMaster.Visible = False
            End If
        Catch ex As Exception
            ' Any error shows the full exception text, and the Finally block closes the shared
            ' reader on both paths.
            MsgBox(ex.ToString)
        Finally
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveFormC()
        ' Reloading after the save shows the values as they were read back from the table.
        If blnFormCSaved Then Call LoadFormC(intDeductorId)
    End Sub
    Private Sub SaveFormC()
        ' Delete and insert share one transaction, so either both take effect or the rollback
        ' keeps the previous row.
        Dim trnFormC As SqlClient.SqlTransaction = Nothing
        blnFormCSaved = False
        Try
            Me.Cursor = Cursors.WaitCursor
            trnFormC = cnTpForms.BeginTransaction()

            StrSql = "DELETE FROM dbo.[FormC] WHERE DeductorID=" & intDeductorId.ToString
            Dim sqlCMDCopyFormC As New SqlClient.SqlCommand(StrSql, cnTpForms, trnFormC)
            ' ExecuteReader runs the DELETE and is closed at once, freeing the connection for the
            ' insert on the same transaction.
            sqlCMDCopyFormC.ExecuteReader.Close()

            ' Every parameter gets a String value, including the counts, amount, date and
            ' DeductorID, so the column types decide any conversion; text that cannot convert
            ' raises an error that also undoes the delete.
            StrSql = "INSERT INTO [FormC] (CloseWithEffectFrom,HeadOfficeName,HeadOfficeAddress1,HeadOfficeAddress2,HeadOfficeAddress3,NoOfPersonsInEmployment,NoOfEmpEntitledToGratuity,AmountOfGratuity,CAAddress1,CAAddress2,CAAddress3,Place,Date,EstablishmentName,EstAddress1,EstAddress2,EstAddress3,EmployerName,EmployerDesignation,DeductorID)  VALUES (@CloseWithEffectFrom, @HeadOfficeName, @HeadOfficeAddress1, @HeadOfficeAddress2, @HeadOfficeAddress3, @NoOfPersonsInEmployment, @NoOfEmpEntitledToGratuity, @AmountOfGratuity, @CAAddress1, @CAAddress2, @CAAddress3, @Place, @Date, @EstablishmentName, @EstAddress1, @EstAddress2, @EstAddress3, @EmployerName, @EmployerDesignation, @DeductorID)"
            Dim sqlCMD As New SqlClient.SqlCommand(StrSql, cnTpForms, trnFormC)
            sqlCMD.Parameters.AddWithValue("@CloseWithEffectFrom", Me.txtWithEffectFrom.Text)
            sqlCMD.Parameters.AddWithValue("@HeadOfficeName", Me.txtHeadOfficeName.Text)
            sqlCMD.Parameters.AddWithValue("@HeadOfficeAddress1", Me.txtHeadOfficeAddress.Text)
            sqlCMD.Parameters.AddWithValue("@HeadOfficeAddress2", Me.txtHeadOfficeAddress2.Text)
            sqlCMD.Parameters.AddWithValue("@HeadOfficeAddress3", Me.txtHeadOfficeAddress3.Text)
            sqlCMD.Parameters.AddWithValue("@NoOfPersonsInEmployment", Me.txtNoOfPersonsInEmployment.Text)
            sqlCMD.Parameters.AddWithValue("@NoOfEmpEntitledToGratuity", Me.txtNoOfEmpEntitledToGratuity.Text)
            sqlCMD.Parameters.AddWithValue("@AmountOfGratuity", Me.txtAmountOfGratuity.Text)
            sqlCMD.Parameters.AddWithValue("@CAAddress1", Me.txtCAAddress.Text)
            sqlCMD.Parameters.AddWithValue("@CAAddress2", Me.txtCAAddress2.Text)
            sqlCMD.Parameters.AddWithValue("@CAAddress3", Me.txtCAAddress3.Text)
            sqlCMD.Parameters.AddWithValue("@Place", Me.txtPlace.Text)
            sqlCMD.Parameters.AddWithValue("@Date", Me.txtDate.Text)
            sqlCMD.Parameters.AddWithValue("@EstablishmentName", Me.txtEstablishmentName.Text)
            sqlCMD.Parameters.AddWithValue("@EstAddress1", Me.txtEstablishmentAddress.Text)
            sqlCMD.Parameters.AddWithValue("@EstAddress2", Me.txtEstablishmentAddress2.Text)
            sqlCMD.Parameters.AddWithValue("@EstAddress3", Me.txtEstablishmentAddress3.Text)
            sqlCMD.Parameters.AddWithValue("@EmployerName", Me.txtEmployerName.Text)
            sqlCMD.Parameters.AddWithValue("@EmployerDesignation", Me.txtEmployerDesignation.Text)
            sqlCMD.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            sqlCMD.ExecuteNonQuery()
            trnFormC.Commit()
            ' Set only after Commit, which is the flag btnSave_Click checks.
            blnFormCSaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Rollback is tried only if the transaction was begun and is still active; a completed
            ' SqlTransaction reports Connection as Nothing.
            If trnFormC IsNot Nothing AndAlso trnFormC.Connection IsNot Nothing Then trnFormC.Rollback()
            MsgBox(ex.ToString)
            ' Returning here leaves blnFormCSaved False, so the caller skips the reload.
            Return
        Finally
            Me.Cursor = Cursors.Default
            ' The cursor is restored and the shared reader closed whether the save succeeded or
            ' failed.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmTemp As New FormC
        ' crFormC and the shared FormToPrint reference the same new object, so PopulateFormC fills
        ' that shared instance before frmPrint is shown.
        FormToPrint = frmTemp
        bytePrintForm = Print_Forms.None
        crFormC = Nothing
        crFormC = CType(FormToPrint, FormC)

        Call PopulateFormC()

        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnFillFromMaster_Click(sender As Object, e As EventArgs) Handles btnFillFromMaster.Click
        ' Name parts are joined with single spaces, so an empty middle name leaves two spaces,
        ' e.g. "A", "" and "B" give "A  B".
        Me.txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        ' Four organisation address lines and city/state are folded two per box into the three
        ' establishment address boxes.
        Me.txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        Me.txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        Me.txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        ' The employer name comes from the txtFatherName box on frmOrganisationIndex.
        Me.txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
        Me.txtEmployerDesignation.Text = frmOrganisationIndex.txtDesignation.Text


        ' The employment count box takes intEmpIDCount, read right after EmployeeCount is called.
        EmployeeCount()

        Me.txtNoOfPersonsInEmployment.Text = intEmpIDCount.ToString
        ' Head office fields are copied only when the office type text is exactly "Head Office";
        ' otherwise they keep their current values.
        If frmOrganisationIndex.cboOfficeType.Text = "Head Office" Then
            Me.txtHeadOfficeName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            Me.txtHeadOfficeAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
            Me.txtHeadOfficeAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
            Me.txtHeadOfficeAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        End If
        ' Date is written as day/month/four-digit year, the same format ClearFields uses.
        Me.txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
        Me.txtPlace.Text = frmOrganisationIndex.cboCity.Text
        Me.txtWithEffectFrom.Focus()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Removes every FormC row for the deductor outside any transaction, then resets the screen
        ' as if no record existed.
        StrSql = "DELETE FROM dbo.[FormC] WHERE DeductorID=" & intDeductorId.ToString
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        ' ExecuteReader runs the DELETE and the reader is closed immediately so the shared
        ' connection stays usable.
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()
        Call ClearFields()
        lblFillFromMaster.Visible = False
        MsgBox("Date Deleted")
        txtWithEffectFrom.Focus()
    End Sub

    ''' <summary>
    ''' Blanks every box except place, which takes the city from frmOrganisationIndex, and date,
    ''' which takes today's date, so the defaults match those set by the fill-from-master button.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtWithEffectFrom.Text = ""
        Me.txtHeadOfficeName.Text = ""
        Me.txtHeadOfficeAddress.Text = ""
        Me.txtHeadOfficeAddress2.Text = ""
        Me.txtHeadOfficeAddress3.Text = ""
        Me.txtNoOfPersonsInEmployment.Text = ""
        Me.txtNoOfEmpEntitledToGratuity.Text = ""
        Me.txtAmountOfGratuity.Text = ""
        Me.txtCAAddress.Text = ""
        Me.txtCAAddress2.Text = ""
        Me.txtCAAddress3.Text = ""
        Me.txtPlace.Text = frmOrganisationIndex.cboCity.Text
        Me.txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
        Me.txtEstablishmentName.Text = ""
        Me.txtEstablishmentAddress.Text = ""
        Me.txtEstablishmentAddress2.Text = ""
        Me.txtEstablishmentAddress3.Text = ""
        Me.txtEmployerName.Text = ""
        Me.txtEmployerDesignation.Text = ""
    End Sub
End Class
