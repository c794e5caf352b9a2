' Fills in and prints Form D for a female employee of the current deductor, keeping one saved row
' per employee and deductor in the FormD table. On load, the combo box is bound to the deductor's
' female employees. Each selection copies employee columns into the text boxes, then LoadFormD
' overlays any saved FormD row, or falls back to organisation details read from
' frmOrganisationIndex. Save replaces the row by a delete and an insert inside one transaction,
' and then reloads it. Preview and Print copy the text boxes into a fresh FormD report through
' PopulateFormD. The connection, command, reader, SQL text and employee and deductor ids are
' shared variables declared outside this class.
Imports System.Data.SqlClient
Public Class frmFormD
    ''' <summary>
    ''' Report object that PopulateFormD writes into; Preview and Print each put a new FormD here
    ''' before populating it.
    ''' </summary>
    Dim crFormD As FormD 'Form D
    ''' <summary>
    ''' False at the start of every save and set True only after the commit, so btnSave_Click
    ''' reloads the row only when it was really stored.
    ''' </summary>
    Dim blnFormDSaved As Boolean

    ''' <summary>
    ''' Makes the form an MDI child of frmTaxProMainForm as soon as it is constructed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmPreview As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        frmPreview.Text = "Form-D Preview" & " - " & cboFemaleEmployeeName.Text
        ' A new report is made for each preview, so a preview window already open keeps its own
        ' report object as its ReportSource and is not refilled.
        crFormD = Nothing : crFormD = New FormD
        PopulateFormD()
        frmPreview.crsReportViewer.ReportSource = crFormD
        frmPreview.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the current text box values into the report's named text objects through
    ''' TPFormMain.SetCrText. The report shows what is on screen, saved or not.
    ''' </summary>
    Private Sub PopulateFormD()

        TPFormMain.SetCrText(crFormD, "txtFemaleEmployeeName", Me.cboFemaleEmployeeName.Text)
        TPFormMain.SetCrText(crFormD, "txtEstablishmentName", Me.txtEstablishmentName.Text)
        TPFormMain.SetCrText(crFormD, "txtPostWithSerialNo", Me.txtPostWithSerialNo.Text)
        TPFormMain.SetCrText(crFormD, "txtDepartment", Me.txtDepartment.Text)
        TPFormMain.SetCrText(crFormD, "txtPermanentAddress1", Me.txtPermanentAddress.Text)
        TPFormMain.SetCrText(crFormD, "txtPermanentAddress2", Me.txtPermaneneAddress2.Text)
        ' The employee name is written twice, once for the top of the form and once for the notice
        ' section.
        TPFormMain.SetCrText(crFormD, "txtFemaleEmployeeNotice", Me.cboFemaleEmployeeName.Text)
        TPFormMain.SetCrText(crFormD, "txtHusbandNameNotice", Me.txtHusbandName.Text)
        TPFormMain.SetCrText(crFormD, "txtPlaceNotice", Me.txtPlaceOfNotice.Text)
        TPFormMain.SetCrText(crFormD, "txtDateNotice", Me.txtDateOfNotice.Text)
        TPFormMain.SetCrText(crFormD, "txtNameWitness1", Me.txtWitness1Name.Text)
        TPFormMain.SetCrText(crFormD, "txtAddressWitness1", Me.txtWitness1Address.Text)
        TPFormMain.SetCrText(crFormD, "txtNameWitness2", Me.txtWitness2Name.Text)
        TPFormMain.SetCrText(crFormD, "txtAddressWitness2", Me.txtWitness2Address.Text)
        TPFormMain.SetCrText(crFormD, "txtDeclarationPlace", Me.txtDecarationPlace.Text)
        TPFormMain.SetCrText(crFormD, "txtDecllarationDate", Me.txtDeclarationDate.Text)

        ' The three employer text boxes feed the report fields named txtCAAddress1 to
        ' txtCAAddress3.
        TPFormMain.SetCrText(crFormD, "txtCAAddress1", Me.txtEmployerName.Text)
        TPFormMain.SetCrText(crFormD, "txtCAAddress2", Me.txtEmployerAddress.Text)
        TPFormMain.SetCrText(crFormD, "txtCAAddress3", Me.txtEmployerAddress1.Text)
        TPFormMain.SetCrText(crFormD, "txtReferenceNo", Me.txtReferenceNo.Text)
        TPFormMain.SetCrText(crFormD, "txtUseByEmployerDate", Me.txtDateUseByEmployer.Text)

        ' Joins both address lines with a comma, for example "12 Main Road" and "Park Street Pune"
        ' give "12 Main Road, Park Street Pune". Two empty lines still give ", ".
        TPFormMain.SetCrText(crFormD, "txtEmployeeAddress", Me.txtPermanentAddress.Text & ", " & Me.txtPermaneneAddress2.Text)
        TPFormMain.SetCrText(crFormD, "txtCAAddress1UseByEmployer", Me.txtCAAddress.Text)
        TPFormMain.SetCrText(crFormD, "txtCAAddress2UseByEmployer", Me.txtCAAddress2.Text & ", " & Me.txtCAAddress3.Text)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Center The Label2
        Me.Label2.Location = New Point(Me.Width / 2 - Me.Label2.Width / 2, 5)
        Me.Label4.Location = New Point(Me.Width / 2 - Me.Label4.Width / 2, 29)
        Me.lblFiilFromSave.Location = New Point(Me.Width / 2 - Me.lblFiilFromSave.Width / 2, 46)

        ' With the colour theme on, the panel and buttons reuse background images taken from
        ' controls on frmAttaindenceRegForm.
        If blnApplyColorTheme = True Then
            Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        Dim daEmpList As New SqlDataAdapter
        Dim dsEmpList As New DataSet
        Dim dtEmpList As New DataTable
        ' Column order is relied on by index elsewhere: 0 is the full name, 1 FatherName, 2
        ' Designation, 3 Address1+Address2, 4 Address3+City, 5 Department, 6 EmployeeId and 7
        ' City. Adding or reordering columns shifts those indices. Null middle or last names
        ' become empty strings, which leaves double spaces in the name.
        StrSql = "SELECT FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'') ,FatherName,Designation,Address1+' '+Address2,Address3+' '+City,Department,EmployeeId,City FROM [EmployeeInfo] WHERE DeductorId=" & intDeductorId.ToString & " AND Sex='Female' Order By FirstName"
        daEmpList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        daEmpList.Fill(dsEmpList, "EmpList")
        ' The adapter filled a single table, so Tables(0) is "EmpList".
        dtEmpList = dsEmpList.Tables(0)
        ' Organisation details are read from the controls of frmOrganisationIndex as they stand
        ' when this form loads. They are set before binding so a saved row loaded by binding
        ' replaces them.
        Me.txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        ' Only the organisation defaults are written here. ClearFields does not touch these
        ' employer boxes, so LoadFormD repeats these assignments when no saved row exists.
        Me.txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
        Me.txtEmployerAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        Me.txtEmployerAddress1.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text & ", " & frmOrganisationIndex.cboCity.Text

        ' All three date boxes start at today in dd/MM/yyyy form. A saved row or ClearFields can
        ' replace them later.
        Me.txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
        Me.txtDateOfNotice.Text = Format(Date.Today, "dd/MM/yyyy")
        Me.txtDateUseByEmployer.Text = Format(Date.Today, "dd/MM/yyyy")

        ' The first column has no alias, so its generated name is read from the table rather than
        ' written out. DisplayMember is set before DataSource so the names show as soon as the
        ' list is bound.
        Me.cboFemaleEmployeeName.DisplayMember = dtEmpList.Columns(0).ColumnName
        Me.cboFemaleEmployeeName.DataSource = dtEmpList
        ' Items are DataRowViews, so (6) is the EmployeeId column. With an empty list the index is
        ' -1 and intEmployeeId keeps whatever value it already had.
        If Me.cboFemaleEmployeeName.SelectedIndex <> -1 Then intEmployeeId = Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(6)

    End Sub

    ''' <summary>
    ''' Runs on every text change, including the one raised by binding in Load. It acts only when
    ''' the text matches a list row.
    ''' </summary>
    Private Sub cboFemaleEmployeeName_TextChanged(sender As Object, e As EventArgs) Handles cboFemaleEmployeeName.TextChanged

        ' Text typed into the combo that matches no employee leaves SelectedIndex at -1, and the
        ' fields are then left as they are.
        If Me.cboFemaleEmployeeName.SelectedIndex = -1 Then
            Exit Sub
        End If
        intEmployeeId = Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(6)
        ' ClearFields runs before the employee columns are copied in, so its city default for the
        ' declaration place is replaced by the employee's own City just below.
        ClearFields()
        ' Column 1 (FatherName) fills the husband name box. Each DBNull becomes an empty string.
        Me.txtHusbandName.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(1)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(1))
        Me.txtPostWithSerialNo.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(2)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(2))
        Me.txtDepartment.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(5)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(5))
        Me.txtPermanentAddress.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(3)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(3))
        Me.txtPermaneneAddress2.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(4)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(4))
        ' Column 7, the employee's City, is used as both the declaration place and the place of
        ' notice.
        Me.txtDecarationPlace.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(7)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(7))
        Me.txtPlaceOfNotice.Text = IIf(IsDBNull(Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(7)) = True, "", Me.cboFemaleEmployeeName.Items(Me.cboFemaleEmployeeName.SelectedIndex)(7))
        ' Any saved FormD row for this employee now overwrites the values just copied from the
        ' employee record.
        LoadFormD(intEmployeeId, intDeductorId)
        Me.txtEstablishmentName.Focus()

    End Sub

    ''' <summary>
    ''' Reads the saved row for the shared intEmployeeId and the given deductor into the text boxes.
    ''' With no row it resets the fields to defaults. The first argument is not used in the query;
    ''' every call here passes intEmployeeId for it anyway.
    ''' </summary>
    Private Sub LoadFormD(ByVal intEmpAssesseeNo As Integer, ByVal intDedAssesseeNo As Integer)

        Try

            StrSql = "SELECT * FROM  [FormD] WHERE EmployeeID=" & intEmployeeId.ToString & " AND DeductorId=" & intDedAssesseeNo.ToString & ""

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed first because the connection cannot open a second reader
            ' while one is still open.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows Then
                ' If more than one row matches, each row overwrites the boxes and the last one
                ' read wins.
                While sqlReaderTPForms.Read
                    ' Keeps the EmployeeID of the loaded row in the shared intFormDAssesseeNo.
                    intFormDAssesseeNo = sqlReaderTPForms.Item("EmployeeID")
                    Me.txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms("ReferenceNo")) = True, "", sqlReaderTPForms("ReferenceNo"))
                    Me.txtDateUseByEmployer.Text = IIf(IsDBNull(sqlReaderTPForms("DateUseByEmployer")) = True, "", sqlReaderTPForms("DateUseByEmployer"))
                    Me.txtWitness1Name.Text = IIf(IsDBNull(sqlReaderTPForms("Witness1Name")) = True, "", sqlReaderTPForms("Witness1Name"))
                    Me.txtWitness1Address.Text = IIf(IsDBNull(sqlReaderTPForms("Witness1Address")) = True, "", sqlReaderTPForms("Witness1Address"))
                    Me.txtWitness2Name.Text = IIf(IsDBNull(sqlReaderTPForms("Witness2Name")) = True, "", sqlReaderTPForms("Witness2Name"))
                    Me.txtWitness2Address.Text = IIf(IsDBNull(sqlReaderTPForms("Witness2Address")) = True, "", sqlReaderTPForms("Witness2Address"))
                    Me.txtCAAddress.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress1")) = True, "", sqlReaderTPForms("CAAddress1"))
                    Me.txtCAAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress2")) = True, "", sqlReaderTPForms("CAAddress2"))
                    Me.txtCAAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress3")) = True, "", sqlReaderTPForms("CAAddress3"))
                    Me.txtDecarationPlace.Text = IIf(IsDBNull(sqlReaderTPForms("DeclarationPlace")) = True, "", sqlReaderTPForms("DeclarationPlace"))
                    Me.txtDeclarationDate.Text = IIf(IsDBNull(sqlReaderTPForms("DeclarationDate")) = True, "", sqlReaderTPForms("DeclarationDate"))
                    Me.txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")) = True, "", sqlReaderTPForms("EstablishmentName"))
                    ' If the saved name differs from the displayed text, this assignment raises
                    ' TextChanged, and the handler runs again whenever the new text matches a list
                    ' row.
                    Me.cboFemaleEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeName")) = True, "", sqlReaderTPForms("EmployeeName"))
                    Me.txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms("PostWithSerialNo")) = True, "", sqlReaderTPForms("PostWithSerialNo"))
                    Me.txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms("Department")) = True, "", sqlReaderTPForms("Department"))
                    Me.txtPermanentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EmpAddress1")) = True, "", sqlReaderTPForms("EmpAddress1"))
                    Me.txtPermaneneAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EmpAddress2")) = True, "", sqlReaderTPForms("EmpAddress2"))
                    Me.txtHusbandName.Text = IIf(IsDBNull(sqlReaderTPForms("HusbandName")) = True, "", sqlReaderTPForms("HusbandName"))
                    Me.txtEmployerName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerName")) = True, "", sqlReaderTPForms("EmployerName"))
                    Me.txtEmployerAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerAddress1")) = True, "", sqlReaderTPForms("EmployerAddress1"))
                    Me.txtEmployerAddress1.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerAddress2")) = True, "", sqlReaderTPForms("EmployerAddress2"))

                    ' The label tells the user that the fields came from a saved row.
                    Me.lblFiilFromSave.Visible = True
                End While
            Else
                Me.lblFiilFromSave.Visible = False
                ' ClearFields leaves the employer boxes alone, so they are refilled from
                ' frmOrganisationIndex to drop values left over from a previous employee's saved
                ' row.
                ClearFields()
                Me.txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
                Me.txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
                Me.txtEmployerAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
                Me.txtEmployerAddress1.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text & ", " & frmOrganisationIndex.cboCity.Text
            End If

        Catch ex As Exception
            ' Errors are shown, not rethrown. The fields keep whatever had been assigned before
            ' the failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the stored row for the current employee and deductor. Because the delete and the
    ''' insert share one transaction, a failed insert also undoes the delete.
    ''' </summary>
    Private Sub SaveFormD()
        Dim sqlTran As SqlClient.SqlTransaction = Nothing
        blnFormDSaved = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The ids are concatenated into the SQL text. The insert below uses parameters for its
            ' values.
            StrSql = "DELETE FROM dbo.[FormD] WHERE DeductorId=" & intDeductorId.ToString & "And EmployeeID=" & intEmployeeId.ToString & ""
            sqlTran = cnTpForms.BeginTransaction()
            Dim sqlCmdDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdDelete.Transaction = sqlTran
            ' The delete runs through a reader that is closed at once, so the insert can use the
            ' same connection.
            Dim sqlReader As SqlClient.SqlDataReader = sqlCmdDelete.ExecuteReader
            sqlReader.Close()

            StrSql = "INSERT INTO [FormD] (ReferenceNo,DateUseByEmployer,Witness1Name,Witness1Address,Witness2Name,Witness2Address,DeclarationDate,DeclarationPlace,CAAddress1,CAAddress2,CAAddress3,EstablishmentName,EmployeeName,PostWithSerialNo,Department,EmpAddress1,EmpAddress2,HusbandName,EmployerName,EmployerAddress1,EmployerAddress2,EmployeeID,DeductorId) " & _
                        " VALUES (@ReferenceNo, @DateUseByEmployer, @Witness1Name, @Witness1Address, @Witness2Name, @Witness2Address, @DeclarationDate, @DeclarationPlace, @CAAddress1, @CAAddress2, @CAAddress3, @EstablishmentName, @EmployeeName, " & _
                        "@PostWithSerialNo, @Department, @EmpAddress1, @EmpAddress2, @HusbandName, @EmployerName, @EmployerAddress1, @EmployerAddress2, @EmployeeID, @DeductorId)"

            ' Column and parameter lists must stay in the same order and count (23 each). The
            ' values come straight from the text boxes, so unsaved edits are what get stored.
            Dim sqlProcessCmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlProcessCmd.Transaction = sqlTran
            sqlProcessCmd.Parameters.AddWithValue("@ReferenceNo", Me.txtReferenceNo.Text)
            sqlProcessCmd.Parameters.AddWithValue("@DateUseByEmployer", Me.txtDateUseByEmployer.Text)
            sqlProcessCmd.Parameters.AddWithValue("@Witness1Name", Me.txtWitness1Name.Text)
            sqlProcessCmd.Parameters.AddWithValue("@Witness1Address", Me.txtWitness1Address.Text)
            sqlProcessCmd.Parameters.AddWithValue("@Witness2Name", Me.txtWitness2Name.Text)
            sqlProcessCmd.Parameters.AddWithValue("@Witness2Address", Me.txtWitness2Address.Text)
            sqlProcessCmd.Parameters.AddWithValue("@DeclarationDate", Me.txtDeclarationDate.Text)
            sqlProcessCmd.Parameters.AddWithValue("@DeclarationPlace", Me.txtDecarationPlace.Text)
            sqlProcessCmd.Parameters.AddWithValue("@CAAddress1", Me.txtCAAddress.Text)
            sqlProcessCmd.Parameters.AddWithValue("@CAAddress2", Me.txtCAAddress2.Text)
            sqlProcessCmd.Parameters.AddWithValue("@CAAddress3", Me.txtCAAddress3.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EstablishmentName", Me.txtEstablishmentName.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EmployeeName", Me.cboFemaleEmployeeName.Text)
            sqlProcessCmd.Parameters.AddWithValue("@PostWithSerialNo", Me.txtPostWithSerialNo.Text)
            sqlProcessCmd.Parameters.AddWithValue("@Department", Me.txtDepartment.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EmpAddress1", Me.txtPermanentAddress.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EmpAddress2", Me.txtPermaneneAddress2.Text)
            sqlProcessCmd.Parameters.AddWithValue("@HusbandName", Me.txtHusbandName.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EmployerName", Me.txtEmployerName.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EmployerAddress1", Me.txtEmployerAddress.Text)
            sqlProcessCmd.Parameters.AddWithValue("@EmployerAddress2", Me.txtEmployerAddress1.Text)
            ' The ids are passed as strings, so AddWithValue sends them as text and SQL Server
            ' converts them to the column type.
            sqlProcessCmd.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            sqlProcessCmd.Parameters.AddWithValue("@DeductorId", intDeductorId.ToString)
            sqlProcessCmd.ExecuteNonQuery()
            sqlTran.Commit()
            blnFormDSaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            ' A rollback failure is swallowed so that the message shown is the original error.
            If sqlTran IsNot Nothing Then
                Try
                    sqlTran.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            ' Closes the shared reader in every case, whether the save worked or failed.
            TPFormMain.sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormD()
        ' Reloading after a successful save refreshes the boxes from the stored row and shows the
        ' saved-data label.
        If blnFormDSaved Then LoadFormD(intEmployeeId, intDeductorId)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' FormToPrint and crFormD end up referring to the same report object, because CType on a
        ' reference does not copy it. PopulateFormD therefore fills the report that frmPrint is
        ' given through FormToPrint.
        FormToPrint = New FormD
        bytePrintForm = Print_Forms.None
        crFormD = Nothing : crFormD = CType(FormToPrint, FormD)
        PopulateFormD()
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Deletes the stored row for the current employee and deductor straight away, outside a
        ' transaction and without asking first.
        StrSql = "DELETE FROM dbo.[FormD] WHERE DeductorId=" & intDeductorId.ToString & "And EmployeeID=" & intEmployeeId.ToString & ""
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()
        ' Only the form-specific fields are reset. The employee and employer boxes keep their
        ' values, so saving again would store them once more.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        Me.txtEstablishmentName.Focus()

    End Sub

    ''' <summary>
    ''' Empties the reference, witness and CA address boxes and sets every date box to today. The
    ''' declaration place gets the organisation's city. The employee and employer boxes are left for
    ''' the callers to fill.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtReferenceNo.Text = ""
        Me.txtDateUseByEmployer.Text = ""
        Me.txtWitness1Name.Text = ""
        Me.txtWitness1Address.Text = ""
        Me.txtWitness2Name.Text = ""
        Me.txtWitness2Address.Text = ""

        Me.txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
        Me.txtDateUseByEmployer.Text = Format(Date.Today, "dd/MM/yyyy")
        Me.txtDateOfNotice.Text = Format(Date.Today, "dd/MM/yyyy")
        ' Defaults the declaration place to the city selected on frmOrganisationIndex. The
        ' employee TextChanged handler overwrites it with the employee's own city.
        Me.txtDecarationPlace.Text = frmOrganisationIndex.cboCity.Text
        Me.txtCAAddress.Text = ""
        Me.txtCAAddress2.Text = ""
        Me.txtCAAddress3.Text = ""
        Me.cboFemaleEmployeeName.SelectedIndex = Me.cboFemaleEmployeeName.SelectedIndex
    End Sub
End Class
