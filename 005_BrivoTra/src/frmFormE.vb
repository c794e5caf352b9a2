' Lets the user fill in Form-E for a female employee of the current deductor, keep it in the FormE
' table and pass it to a report for preview or printing. On load the employee combo is bound to
' female employees from EmployeeInfo and the establishment fields are defaulted from the
' organisation form. Choosing an employee copies her list details, and LoadFormE then lays any
' saved FormE row over them. Save replaces that row inside a transaction, while Preview and Print
' each create a FormE report, point crFormE at it and call PopulateFormE to copy the fields in.
' The form works through shared module state: the connection cnTpForms, the shared command, reader
' and SQL string, and the current employee and deductor ids.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmFormE

    ''' <summary>
    ''' The report currently being filled; PopulateFormE writes into whatever this references, so
    ''' Preview and Print must assign it before calling PopulateFormE.
    ''' </summary>
    Dim crFormE As FormE 'By Default private
    ''' <summary>
    ''' Set only after SaveFormE commits, so that btnSave_Click knows whether to reload the saved
    ''' row.
    ''' </summary>
    Dim blnFormESaved As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Opens this form as a child window of the main form's default instance.
        Me.MdiParent = frmTaxProMainForm
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim FrmPreview As frmRepPreview
        FrmPreview = New frmRepPreview()


        ' A new report object is made for each preview, so values from an earlier preview or
        ' another employee never carry over.
        Cursor = Cursors.WaitCursor
        FrmPreview.Text = "Form-E Preview - " & cboEmployeeName.Text()
        crFormE = Nothing
        crFormE = New FormE
        PopulateFormE()
        FrmPreview.crsReportViewer.ReportSource = crFormE
        FrmPreview.Show()
        Cursor = Cursors.Default

    End Sub

    Private Sub PopulateFormE()
        ' Copies each form value into a named text object of the report. Some values feed more
        ' than one object: the employee name fills both name slots, the reference number appears
        ' twice, and the permanent address is printed joined on one line and split over two lines
        ' further down.
        SetCrText(crFormE, "txtFemaleEmployeeName", cboEmployeeName.Text)
        SetCrText(crFormE, "txtEstablishmentName", txtEstablishmentName.Text)
        SetCrText(crFormE, "txtPostWithSerialNo", txtPostWithSerialNo.Text)
        SetCrText(crFormE, "txtDepartment", txtDepartment.Text)
        ' The two address lines are joined with a comma, so lines "X" and "Y" print as "X, Y".
        SetCrText(crFormE, "txtPermanentAddress1", txtPermanentAddress.Text & ", " & txtPermanentAddress2.Text)

        SetCrText(crFormE, "txtFemaleEmployeeNotice", cboEmployeeName.Text)
        SetCrText(crFormE, "txtNoticeWitdrawlDate", txtNoticeWitdrawlDate.Text)
        SetCrText(crFormE, "txtHusbandName", txtHusbandName.Text)
        SetCrText(crFormE, "txtReferenceNo", txtReferenceNo.Text)
        SetCrText(crFormE, "txtRefNoticeDate", txtRefNoticeDate.Text)
        SetCrText(crFormE, "txtPlaceOfNotice", txtPlaceOfNotice.Text)
        SetCrText(crFormE, "txtDateOfNotice", txtDateOfNotice.Text)

        SetCrText(crFormE, "txtNameWitness1", txtWitness1Name.Text)
        SetCrText(crFormE, "txtAddressWitness1", txtWitness1Address.Text)

        SetCrText(crFormE, "txtNameWitness2", txtWitness2Name.Text)
        SetCrText(crFormE, "txtAddressWitness2", txtWitness2Address.Text)
        SetCrText(crFormE, "txtDeclarationPlace", txtDecarationPlace.Text)
        SetCrText(crFormE, "txtDecllarationDate", txtDeclarationDate.Text)

        SetCrText(crFormE, "txtCAName", txtEmployerName.Text)
        SetCrText(crFormE, "txtCAAddress2", txtEstablishmentAddress.Text)
        SetCrText(crFormE, "txtCAAddress3", txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)

        ''''''''''''''''''''''  USE BY 

        SetCrText(crFormE, "txtReferenceNoUseByEmployer", txtReferenceNo.Text)


        SetCrText(crFormE, "txtEmployeeAddress1", txtPermanentAddress.Text)
        SetCrText(crFormE, "txtEmployeeAddress2", txtPermanentAddress2.Text)
        ' The employer's copy is always dated with today's date in day/month/year form, whatever
        ' is typed on the form.
        SetCrText(crFormE, "txtUseByEmployerDate", Format(Date.Today, "dd/MM/yyyy"))

        SetCrText(crFormE, "txtCAAddress1UseByEmployer", txtCAAddress.Text)
        SetCrText(crFormE, "txtCAAddress2UseByEmployer", txtCAAddress2.Text)
        SetCrText(crFormE, "txtCAAddress3UseByEmployer", txtCAAddress3.Text)
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the heading labels across the form. For a form 800 wide and a label 200 wide, x
        ' = 400 - 100 = 300. Because the division gives a Double that is then converted to
        ' Integer, a width of 801 gives 300.5, which rounds to even and yields 300.
        Label2.Location = New Drawing.Point((Me.Width / 2 - Label2.Width / 2), 5)
        Label3.Location = New Drawing.Point((Me.Width / 2 - Label3.Width / 2), 29)
        lblFiilFromSave.Location = New Drawing.Point((Me.Width / 2 - lblFiilFromSave.Width / 2), 46)
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If


        Dim dAdapter As New SqlDataAdapter()
        Dim dSet As New DataSet()
        Dim dTable As New DataTable()
        ' Column order matters, because later code reads these columns by position: 0 full name, 1
        ' FatherName, 2 Designation, 3 Address1 and Address2, 4 Address3 and City, 5 Department, 6
        ' EmployeeId. A NULL middle name becomes an empty string, so "A", NULL, "B" shows as "A
        ' B" with two spaces.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'') ,FatherName,Designation,Address1+' '+Address2,Address3+' '+City,Department,EmployeeId From [EmployeeInfo] " & _
        "Where DeductorId=" & intDeductorId.ToString() & " AND Sex='Female' Order By FirstName"
        dAdapter = New SqlDataAdapter(StrSql, cnTpForms)
        dAdapter.Fill(dSet, "EmpList")
        dTable = dSet.Tables(0)
        ' The combo shows column 0 and keeps whole rows as items. Each item is therefore a row
        ' view that can be indexed by column position.
        cboEmployeeName.DisplayMember = dTable.Columns(0).ColumnName
        cboEmployeeName.DataSource = dTable
        ' Binding selects the first row when the query returns any rows. With no female employees
        ' the index stays -1, and no id or saved form is loaded.
        If cboEmployeeName.SelectedIndex <> -1 Then
            ' The id is kept in shared state because Save, Delete and LoadFormE all key on it
            ' together with intDeductorId.
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)
        End If

        ' Establishment, employer and city defaults come from the organisation form's current
        ' field values.
        With frmOrganisationIndex
            txtEstablishmentName.Text = .txtFirstName.Text & Space(1) & .txtMiddleName.Text & Space(1) & .txtLastName.Text
            txtEmployerName.Text = .txtFatherName.Text
            txtEstablishmentAddress.Text = .txtAddress1.Text & "," & " " & .txtAddress2.Text
            txtEstablishmentAddress2.Text = .txtAddress3.Text & "," & " " & .txtAddress4.Text
            txtEstablishmentAddress3.Text = .cboCity.Text & "," & " " & .cboState.Text
            txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
            txtDateOfNotice.Text = Format(Date.Today, "dd/MM/yyyy")
            txtPlaceOfNotice.Text = .cboCity.Text
            txtDecarationPlace.Text = .cboCity.Text
        End With
        ' Loading after the defaults are written lets a saved row replace them; without a saved
        ' row, LoadFormE writes the same organisation values again.
        If cboEmployeeName.SelectedIndex <> -1 Then LoadFormE(intEmployeeId, intDeductorId)

    End Sub

    Private Sub cboEmployeeName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        ' Text can change without a list item being selected, for example while typing. In that
        ' case nothing is loaded.
        If cboEmployeeName.SelectedIndex = -1 Then
            Exit Sub
        End If


        ' Notice, witness and controlling-authority fields are cleared first, so values from the
        ' previous employee never remain when she has no saved form.
        ClearFields()

        ' The husband field takes column 1 of the employee query, and the remaining fields take
        ' columns 2, 5, 3 and 4. NULLs become empty text.
        txtHusbandName.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1))
        txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2))
        txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5))
        txtPermanentAddress.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3))
        txtPermanentAddress2.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4))

        intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)
        ' Any saved Form-E for this employee then overwrites the list values just copied.
        LoadFormE(intEmployeeId, intDeductorId)
        txtEstablishmentName.Focus()

    End Sub

    Private Sub LoadFormE(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "Select * From  [FormE] Where EmployeeId=" & intEmpID.ToString() & " And DeductorID=" & intDedID.ToString() & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed before reuse, since a connection allows only one open
            ' data reader at a time unless multiple active result sets are enabled.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

            ' Save deletes before inserting, so normally one row exists per employee and deductor.
            ' If several rows did exist, the loop leaves the fields holding the last one read.
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    intFormEAssesseeNo = sqlReaderTPForms("EmployeeID")
                    txtNoticeWitdrawlDate.Text = IIf(IsDBNull(sqlReaderTPForms("DateOfNoticeWithdrawl")) = True, "", sqlReaderTPForms("DateOfNoticeWithdrawl"))
                    txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms("ReferenceNo")) = True, "", sqlReaderTPForms("ReferenceNo"))
                    txtRefNoticeDate.Text = IIf(IsDBNull(sqlReaderTPForms("DateOfNoticeRecording")) = True, "", sqlReaderTPForms("DateOfNoticeRecording"))
                    txtWitness1Name.Text = IIf(IsDBNull(sqlReaderTPForms("Witness1Name")) = True, "", sqlReaderTPForms("Witness1Name"))
                    txtWitness1Address.Text = IIf(IsDBNull(sqlReaderTPForms("Witness1Address")) = True, "", sqlReaderTPForms("Witness1Address"))

                    txtWitness2Name.Text = IIf(IsDBNull(sqlReaderTPForms("Witness2Name")) = True, "", sqlReaderTPForms("Witness2Name"))
                    txtWitness2Address.Text = IIf(IsDBNull(sqlReaderTPForms("Witness2Address")) = True, "", sqlReaderTPForms("Witness2Address"))

                    txtCAAddress.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress1")) = True, "", sqlReaderTPForms("CAAddress1"))
                    txtCAAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress2")) = True, "", sqlReaderTPForms("CAAddress2"))
                    txtCAAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress3")) = True, "", sqlReaderTPForms("CAAddress3"))
                    txtDecarationPlace.Text = IIf(IsDBNull(sqlReaderTPForms("DeclarationPlace")) = True, "", sqlReaderTPForms("DeclarationPlace"))
                    txtDeclarationDate.Text = IIf(IsDBNull(sqlReaderTPForms("DeclarationDate")) = True, "", sqlReaderTPForms("DeclarationDate"))
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")) = True, "", sqlReaderTPForms("EstablishmentName"))
                    txtEmployerName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerName")) = True, "", sqlReaderTPForms("EmployerName"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerAddress1")) = True, "", sqlReaderTPForms("EmployerAddress1"))
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerAddress2")) = True, "", sqlReaderTPForms("EmployerAddress2"))
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerAddress3")) = True, "", sqlReaderTPForms("EmployerAddress3"))


                    ' Assigning the combo text can raise its TextChanged handler when the saved
                    ' name differs from the shown one. That handler returns at once if no list
                    ' item is selected.
                    cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeName")) = True, "", sqlReaderTPForms("EmployeeName"))
                    txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms("PostWithSerialNo")) = True, "", sqlReaderTPForms("PostWithSerialNo"))
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms("Department")) = True, "", sqlReaderTPForms("Department"))
                    txtPermanentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EmpAddress1")) = True, "", sqlReaderTPForms("EmpAddress1"))
                    txtPermanentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EmpAddress2")) = True, "", sqlReaderTPForms("EmpAddress2"))
                    txtHusbandName.Text = IIf(IsDBNull(sqlReaderTPForms("HusbandName")) = True, "", sqlReaderTPForms("HusbandName"))
                    ' The label tells the user that the fields came from a saved form rather than
                    ' from defaults.
                    lblFiilFromSave.Visible = True

                End While
            Else
                ' With no saved row, the notice, witness and controlling-authority fields are reset
                ' and the establishment details go back to the organisation's. Employee details from
                ' the list stay.
                lblFiilFromSave.Visible = False
                ClearFields()
                txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
                txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
                txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & "," & " " & frmOrganisationIndex.txtAddress2.Text
                txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & "," & " " & frmOrganisationIndex.txtAddress4.Text
                txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & "," & " " & frmOrganisationIndex.cboState.Text

            End If
        Catch ex As Exception
            ' Errors are only shown to the user, and whatever fields were filled before the
            ' failure keep their values.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closing in Finally frees the connection for the next command even when a read fails.
            sqlReaderTPForms.Close()
        End Try

    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormE()
        ' Reloading after a successful save shows the stored values and the "filled from save"
        ' label.
        If blnFormESaved Then LoadFormE(intEmployeeId, intDeductorId)
    End Sub

    Private Sub SaveFormE()
        Dim sqlTran As SqlClient.SqlTransaction = Nothing
        blnFormESaved = False
        Try
            Cursor = Cursors.WaitCursor
            ' The delete and the insert share one transaction, so a failed insert rolls back the
            ' delete and the earlier saved form survives.
            sqlTran = cnTpForms.BeginTransaction()
            StrSql = "DELETE FROM dbo.[FormE] WHERE DeductorID=" & intDeductorId.ToString() & "And EmployeeId=" & intEmployeeId.ToString() & ""
            Dim sqlCmdDelete As New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            ' Runs the delete and closes its reader at once, freeing the connection for the
            ' insert.
            sqlCmdDelete.ExecuteReader().Close()
            StrSql = "INSERT INTO [FormE] (DateOfNoticeWithdrawl,ReferenceNo,DateOfNoticeRecording," & _
            "Witness1Name,Witness1Address,Witness2Name,Witness2Address,DeclarationDate,DeclarationPlace," & _
            "CAAddress1,CAAddress2,CAAddress3,EstablishmentName,EmployerName,EmployerAddress1,EmployerAddress2," & _
            "EmployerAddress3,EmployeeName,PostWithSerialNo,Department,EmpAddress1,EmpAddress2,HusbandName,EmployeeId,DeductorID) " & _
            " VALUES (@DateOfNoticeWithdrawl, @ReferenceNo, @DateOfNoticeRecording," & _
            " @Witness1Name, @Witness1Address, @Witness2Name," & _
            " @Witness2Address, @DeclarationDate, @DeclarationPlace, @CAAddress1, " & _
            "@CAAddress2, @CAAddress3, @EstablishmentName," & _
            " @EmployerName, @EmployerAddress1, @EmployerAddress2," & _
            " @EmployerAddress3, @EmployeeName, @PostWithSerialNo, @Department, " & _
            "@EmpAddress1, @EmpAddress2, @HusbandName, @EmployeeId, @DeductorID)"
            ' The insert is parameterised, and every value, ids and dates included, is passed as
            ' the text shown on the form. Any conversion to the column types happens in the
            ' database.
            Dim sqlCmd As New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            With sqlCmd.Parameters
                .AddWithValue("@DateOfNoticeWithdrawl", txtNoticeWitdrawlDate.Text)
                .AddWithValue("@ReferenceNo", txtReferenceNo.Text)
                .AddWithValue("@DateOfNoticeRecording", txtRefNoticeDate.Text)
                .AddWithValue("@Witness1Name", txtWitness1Name.Text)
                .AddWithValue("@Witness1Address", txtWitness1Address.Text)
                .AddWithValue("@Witness2Name", txtWitness2Name.Text)
                .AddWithValue("@Witness2Address", txtWitness2Address.Text)
                .AddWithValue("@DeclarationDate", txtDeclarationDate.Text)
                .AddWithValue("@DeclarationPlace", txtDecarationPlace.Text)
                .AddWithValue("@CAAddress1", txtCAAddress.Text)
                .AddWithValue("@CAAddress2", txtCAAddress2.Text)
                .AddWithValue("@CAAddress3", txtCAAddress3.Text)
                .AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
                .AddWithValue("@EmployerName", txtEmployerName.Text)
                .AddWithValue("@EmployerAddress1", txtEstablishmentAddress.Text)
                .AddWithValue("@EmployerAddress2", txtEstablishmentAddress2.Text)
                .AddWithValue("@EmployerAddress3", txtEstablishmentAddress3.Text)
                .AddWithValue("@EmployeeName", cboEmployeeName.Text)
                .AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
                .AddWithValue("@Department", txtDepartment.Text)
                .AddWithValue("@EmpAddress1", txtPermanentAddress.Text)
                .AddWithValue("@EmpAddress2", txtPermanentAddress2.Text)
                .AddWithValue("@HusbandName", txtHusbandName.Text)
                .AddWithValue("@EmployeeId", intEmployeeId.ToString())
                .AddWithValue("@DeductorID", intDeductorId.ToString())
            End With
            sqlCmd.ExecuteNonQuery()
            ' The flag is raised only after the commit succeeds, so a failed save never triggers
            ' the reload in btnSave_Click.
            sqlTran.Commit()
            blnFormESaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            ' After a commit or rollback, a SqlTransaction's Connection becomes Nothing. The check
            ' therefore skips the rollback for a transaction that has already completed or was
            ' never started.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Cursor = Cursors.Default
            ' Runs on both success and failure, closing the shared reader as the other database
            ' paths do.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Cursor = Cursors.WaitCursor
        ' The report object goes into the shared FormToPrint, and crFormE points at that same
        ' object, so PopulateFormE fills the instance that frmPrint is given.
        FormToPrint = New FormE
        bytePrintForm = Print_Forms.None
        crFormE = Nothing
        crFormE = FormToPrint
        PopulateFormE()
        frmPrint.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Removes the saved row for the current employee and deductor without a transaction or
        ' error handling. Employee and establishment fields stay on screen; only the
        ' notice-related fields are reset.
        StrSql = "DELETE FROM dbo.[FormE] WHERE DeductorID=" & intDeductorId.ToString() & "And EmployeeId=" & intEmployeeId.ToString() & ""
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        sqlReaderTPForms.Close()
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        txtEstablishmentName.Focus()
    End Sub

    ''' <summary>
    ''' Resets only the notice, witness and controlling-authority fields. The declaration date goes
    ''' back to today and the declaration place to the organisation's city, not to blank, and the
    ''' employee and establishment fields are left as they are.
    ''' </summary>
    Private Sub ClearFields()
        txtNoticeWitdrawlDate.Text = ""
        txtReferenceNo.Text = ""
        txtRefNoticeDate.Text = ""
        txtWitness1Name.Text = ""
        txtWitness1Address.Text = ""
        txtWitness2Name.Text = ""
        txtWitness2Address.Text = ""
        txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtDecarationPlace.Text = frmOrganisationIndex.cboCity.Text
        txtCAAddress.Text = ""
        txtCAAddress2.Text = ""
        txtCAAddress3.Text = ""
        cboEmployeeName.SelectedIndex = cboEmployeeName.SelectedIndex

    End Sub
End Class
