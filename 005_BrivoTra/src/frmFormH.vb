''' <summary>
''' Edits one Form-H record per employee of the current deductor, stored in the FormH table and
''' keyed by DeductorID and EmployeeID, and renders it through a FormH object for preview or
''' printing. On load, the employee combo is bound to an EmployeeInfo query, establishment details
''' are copied from frmOrganisationIndex, and today's date fills the date boxes. Choosing an
''' employee fills fields from that employee's row, and LoadFormH then overlays any saved FormH row.
''' Saving replaces the row inside a transaction and reloads it, and deleting removes it. Preview
''' and print both push the current boxes into a fresh FormH through PopulateFormH, and every query
''' reads the selected employee from the shared intEmployeeId.
''' </summary>
Public Class frmFormH
    ''' <summary>
    ''' Report object that PopulateFormH fills; it is replaced by a new instance on every preview or
    ''' print, so no values from an earlier run remain on it.
    ''' </summary>
    Dim crFormH As FormH
    ''' <summary>
    ''' Set to True only after the delete-and-insert transaction in SaveFormH commits; btnSave_Click
    ''' reads it to decide whether to reload the saved row.
    ''' </summary>
    Dim blnFormHSaved As Boolean
    ''' <summary>
    ''' Each instance opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Opens a new viewer window showing the form built from whatever is currently on screen,
    ''' whether or not it has been saved.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmRpView As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        frmRpView.Text = "Form-H Preview - " & cboEmployeeName.Text
        crFormH = Nothing
        ' PopulateFormH writes into crFormH, so the new instance must exist before that call, and
        ' the viewer gets its source only after every field is set.
        crFormH = New FormH
        PopulateFormH()
        frmRpView.crsReportViewer.ReportSource = crFormH
        frmRpView.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies on-screen values into named text objects of crFormH through SetCrText, so crFormH
    ''' must already hold a new FormH. Some values go to two report fields, such as the employee
    ''' name and the establishment name, and the establishment address is laid out in two different
    ''' ways.
    ''' </summary>
    Private Sub PopulateFormH()
        SetCrText(crFormH, "txtEstablishmentName", txtEstablishmentName.Text)

        ' Joins the three address boxes with ", ". For parts A1, A2 and A3 this gives "A1, A2,
        ' A3", and empty parts still keep their separators, for example "A1, , ".
        SetCrText(crFormH, "txtEstablishmentAddress", txtEstablishmentAddress.Text & ", " & txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)

        SetCrText(crFormH, "txtEmployeeName", cboEmployeeName.Text)
        SetCrText(crFormH, "txtNomineeFiledDate", txtNomineeFiledDate.Text)
        SetCrText(crFormH, "txtReferenceNo", txtReferenceNo.Text)
        SetCrText(crFormH, "txtRecordingDate", txtRecordingDate.Text)
        SetCrText(crFormH, "txtRecordedNo", txtRecordedNo.Text)
        SetCrText(crFormH, "txtModificationDate", txtModificationDate.Text)
        SetCrText(crFormH, "txtModification1", txtModification.Text)
        SetCrText(crFormH, "txtEmployeeNameFull", cboEmployeeName.Text)
        SetCrText(crFormH, "txtSex", cboSex.Text)
        SetCrText(crFormH, "txtReligen", cboReligen.Text)
        SetCrText(crFormH, "txtMaritalStatus", cboMaritalStatus.Text)
        SetCrText(crFormH, "txtDepartment", txtDepartment.Text)
        SetCrText(crFormH, "txtPost", txtPostWithSerialNo.Text)
        SetCrText(crFormH, "txtAppointmentDate", txtAppointmentDate.Text)
        SetCrText(crFormH, "txtEmployeeAddress1", txtEmployeeAddress.Text)
        SetCrText(crFormH, "txtStamentPlace", txtStamentPlace.Text)
        SetCrText(crFormH, "txtStatemetDate", txtStatemetDate.Text)
        SetCrText(crFormH, "txtNameWitness1", txtWitness1Name.Text)
        SetCrText(crFormH, "txtAddressWitness1", txtWitness1Address.Text)
        SetCrText(crFormH, "txtNameWitness2", txtWitness2Name.Text)
        SetCrText(crFormH, "txtAddressWitness2", txtWitness2Address.Text)
        SetCrText(crFormH, "txtDeclarationPlace", txtDeclarationPlace.Text)
        SetCrText(crFormH, "txtDeclarationDate", txtDeclarationDate.Text)
        SetCrText(crFormH, "txtReferenceNoCertificate", txtEmpReferenceNo.Text)
        SetCrText(crFormH, "txtCertificateDate", txtCertificateDate.Text)
        SetCrText(crFormH, "txtEmployerDesignation", txtEmployerDesignation.Text)
        SetCrText(crFormH, "txtNameofEstablishment", txtEstablishmentName.Text)
        SetCrText(crFormH, "txtAddressofEstablishment", txtEstablishmentAddress.Text)
        ' Here the address is split over two report fields: the first box alone, then the second
        ' and third boxes joined, for example "A2, A3".
        SetCrText(crFormH, "txtAddressofEstablishment1", txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)
        SetCrText(crFormH, "txtForm", txtForm.Text)
        SetCrText(crFormH, "txtAckDate", txtAckDate.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lays out the header, applies theme images, binds the employee list, fills establishment
    ''' defaults and today's dates, and finally loads any saved row for the selected employee.
    ''' Because that load comes last, saved values override the defaults set here.
    ''' </summary>
    Private Sub frmFormH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres each label horizontally. With a form 800 wide and a label 200 wide, x = 400 -
        ' 100 = 300; CInt rounds a .5 result to the nearest even number.
        Label2.Location = New Point(CInt((Me.Width / 2) - (Label2.Width / 2)), 5)
        Label1.Location = New Point(CInt((Me.Width / 2) - (Label1.Width / 2)), 29)
        lblFiilFromSave.Location = New Point(CInt((Me.Width / 2) - (lblFiilFromSave.Width / 2)), 50)
        ' With the theme on, background images are borrowed from controls on frmAttaindenceRegForm
        ' rather than set here.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        Dim tmpCommand As New SqlClient.SqlDataAdapter
        Dim tmpDataSet As New DataSet
        Dim tmpDataTable As New DataTable
        ' Later code reads rows by column index, so positions matter: 0 full name, 1 NamePrefix, 2
        ' Sex, 3 MaritalStatus, 4 Department, 5 Designation, 6 JoinDate, 7 joined address, 8
        ' EmployeeId, 9 city. Under SQL Server's default null handling, a NULL in any address
        ' part, or in FirstName, makes that whole joined column NULL.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),NamePrefix,Sex,MaritalStatus,Department,Designation,JoinDate,Address1+' '+Address2+' '+Address3+' '+City+' '+State,EmployeeId,city From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " Order By FirstName"
        tmpCommand = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        tmpCommand.Fill(tmpDataSet, "EmpList")
        tmpDataTable = tmpDataSet.Tables(0)
        cboEmployeeName.DataSource = tmpDataTable
        ' The combo shows column 0, the full name built in the query, while each item stays a
        ' whole row of the table.
        cboEmployeeName.DisplayMember = tmpDataTable.Columns(0).ColumnName
        If cboEmployeeName.SelectedIndex <> -1 Then
            ' Column 8 is EmployeeId. It goes into the shared intEmployeeId so that LoadFormH,
            ' save and delete all act on this employee.
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8)
        End If

        '*** Load Employer Profile - using index form
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        ' The establishment name just above is "First Middle Last" joined with single spaces, so
        ' an empty middle name leaves two spaces.
        txtEmployerDesignation.Text = frmOrganisationIndex.txtDesignation.Text
        ' The address lines pair the organisation fields as "1, 2", "3, 4" and "City, State";
        ' these are defaults that a saved row can replace.
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text

        ' "dd/MM/yyyy" gives a two-digit day and month, so day 5 of month 3 becomes "05/03/"
        ' followed by the year. .NET replaces "/" with the current culture's date separator.
        txtStatemetDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtCertificateDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtAckDate.Text = Format(Date.Today, "dd/MM/yyyy")
        Call LoadReligenCombo("EmpReligen", "FormH", cboReligen)
        ' Runs only when the list has a selection; with no employees, the defaults above stay and
        ' no FormH query is made.
        If cboEmployeeName.SelectedIndex <> -1 Then
            LoadFormH(intEmployeeId, intDeductorId)
        End If
    End Sub

    ''' <summary>
    ''' Fills the form-specific boxes from the saved FormH row for the given employee and deductor,
    ''' or resets them when no row exists. It shows lblFiilFromSave only when saved data was found.
    ''' Callers set employee-derived fields first, because a saved row overrides them.
    ''' </summary>
    Private Sub LoadFormH(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        ' This call runs before the reader assigns cboReligen.Text, so the saved religion is
        ' written after whatever this call puts into the combo.
        Call LoadReligenCombo("EmpReligen", "FormH", cboReligen)
        Try
            StrSql = "SELECT * FROM " & _
                        " dbo.[FormH] WHERE DeductorID=" & intDedID.ToString & _
                        " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed before it is replaced, because a connection cannot run a
            ' second command while a reader is still open on it, unless multiple active result
            ' sets are enabled.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                ' Normally at most one row matches, since SaveFormH deletes before it inserts; if
                ' more matched, the last one read would win.
                While sqlReaderTPForms.Read()
                    intFormHAssesseeNo = sqlReaderTPForms!EmployeeID
                    ' Each NULL column becomes an empty string, so the box is cleared instead of
                    ' keeping a value from a previous employee.
                    txtNomineeFiledDate.Text = IIf(IsDBNull(sqlReaderTPForms!NominationFiledDate), "", sqlReaderTPForms!NominationFiledDate)
                    txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms!ReferenceNo), "", sqlReaderTPForms!ReferenceNo)
                    txtRecordingDate.Text = IIf(IsDBNull(sqlReaderTPForms!NomineeRecordedDate), "", sqlReaderTPForms!NomineeRecordedDate)
                    txtRecordedNo.Text = IIf(IsDBNull(sqlReaderTPForms!ModifiedReferenceNo), "", sqlReaderTPForms!ModifiedReferenceNo)
                    txtModificationDate.Text = IIf(IsDBNull(sqlReaderTPForms!ModifiedDate), "", sqlReaderTPForms!ModifiedDate)
                    txtModification.Text = IIf(IsDBNull(sqlReaderTPForms!ModificationDetails), "", sqlReaderTPForms!ModificationDetails)
                    cboReligen.Text = IIf(IsDBNull(sqlReaderTPForms!EmpReligen), "", sqlReaderTPForms!EmpReligen)
                    txtWitness1Name.Text = IIf(IsDBNull(sqlReaderTPForms!Witness1Name), "", sqlReaderTPForms!Witness1Name)
                    txtWitness1Address.Text = IIf(IsDBNull(sqlReaderTPForms!Witness1Address), "", sqlReaderTPForms!Witness1Address)
                    txtWitness2Name.Text = IIf(IsDBNull(sqlReaderTPForms!Witness2Name), "", sqlReaderTPForms!Witness2Name)
                    txtWitness2Address.Text = IIf(IsDBNull(sqlReaderTPForms!Witness2Address), "", sqlReaderTPForms!Witness2Address)
                    ' txtEmpReferenceNo reads the same ReferenceNo column as txtReferenceNo. It
                    ' has no column of its own, so saving stores only txtReferenceNo.
                    txtEmpReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms!ReferenceNo), "", sqlReaderTPForms!ReferenceNo)
                    txtForm.Text = IIf(IsDBNull(sqlReaderTPForms!NominationForm), "", sqlReaderTPForms!NominationForm)
                    txtFiledDate.Text = IIf(IsDBNull(sqlReaderTPForms!ReceivedDate), "", sqlReaderTPForms!ReceivedDate)
                    cboSex.Text = IIf(IsDBNull(sqlReaderTPForms!EmpSex), "", sqlReaderTPForms!EmpSex)
                    cboMaritalStatus.Text = IIf(IsDBNull(sqlReaderTPForms!MaritalStatus), "", sqlReaderTPForms!MaritalStatus)
                    txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms!PostWithSerialNo), "", sqlReaderTPForms!PostWithSerialNo)
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms!Department), "", sqlReaderTPForms!Department)
                    txtEmployeeAddress.Text = IIf(IsDBNull(sqlReaderTPForms!EmpAddress), "", sqlReaderTPForms!EmpAddress)
                    txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms!AppointmentDate), "", sqlReaderTPForms!AppointmentDate)
                    ' A saved statement date replaces the date of today set during load.
                    txtStatemetDate.Text = IIf(IsDBNull(sqlReaderTPForms!StatementDate), "", sqlReaderTPForms!StatementDate)
                    txtStamentPlace.Text = IIf(IsDBNull(sqlReaderTPForms!StatementPlace), "", sqlReaderTPForms!StatementPlace)
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms!EstablishmentName), "", sqlReaderTPForms!EstablishmentName)
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms!EstAddress1), "", sqlReaderTPForms!EstAddress1)
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms!EstAddress2), "", sqlReaderTPForms!EstAddress2)
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms!EstAddress3), "", sqlReaderTPForms!EstAddress3)
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms!EmployerDesignation), "", sqlReaderTPForms!EmployerDesignation)

                    lblFiilFromSave.Visible = True
                End While
            Else
                lblFiilFromSave.Visible = False
                ' When no saved row exists, the form-specific fields are cleared and the
                ' establishment details and statement date go back to the defaults; the
                ' employee-derived fields set by the caller stay.
                ClearFields()
                txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
                txtEmployerDesignation.Text = frmOrganisationIndex.txtDesignation.Text
                txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
                txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
                txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
                txtStatemetDate.Text = Format(Date.Today, "dd/MM/yyyy")

            End If
        Catch ex As Exception
            ' On any read failure the saved-data label is hidden and the message is shown; the
            ' fields keep whatever was set before the error.
            lblFiilFromSave.Visible = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally

            ' Closing in Finally frees the shared reader for the next command, whatever happened
            ' above.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' After a successful save, the reload shows lblFiilFromSave and the values as they now read
    ''' from the table; after a failure, the screen is left as typed.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        SaveFormH()
        If blnFormHSaved Then LoadFormH(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Replaces the employee's FormH row by deleting the old row and inserting a new one in the
    ''' same transaction, so a failed insert rolls back and the previous row remains. The id pair
    ''' comes from intEmployeeId and intDeductorId, not from the combo text.
    ''' </summary>
    Private Sub SaveFormH()
        Dim cmdSave As SqlClient.SqlCommand
        Dim trnSave As SqlClient.SqlTransaction = Nothing
        ' Reset first, so a failure anywhere below leaves the flag False.
        blnFormHSaved = False
        Try
            Me.Cursor = Cursors.WaitCursor

            StrSql = "DELETE FROM " & _
                        "dbo.[FormH] WHERE DeductorID=" & intDeductorId.ToString & _
                        " AND EmployeeID=" & intEmployeeId.ToString & ""
            trnSave = cnTpForms.BeginTransaction()
            cmdSave = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' Each command must be enlisted in the open transaction; a command run on a connection
            ' with a pending transaction, without being given it, fails to execute.
            cmdSave.Transaction = trnSave
            cmdSave.ExecuteReader.Close()

            ' Declaration place, declaration date, certificate date and acknowledgement date have
            ' no column here. They come only from the employee's city and today's date, and are
            ' not kept between sessions.
            StrSql = "INSERT INTO " & _
                            "dbo.[FormH] (" & _
                            "NominationFiledDate," & _
                            "ReferenceNo," & _
                            "NomineeRecordedDate," & _
                            "ModifiedReferenceNo," & _
                            "ModifiedDate," & _
                            "ModificationDetails," & _
                            "EmpReligen," & _
                            "Witness1Name," & _
                            "Witness1Address," & _
                            "Witness2Name," & _
                            "Witness2Address," & _
                            "NominationForm," & _
                            "ReceivedDate," & _
                            "EmpSex," & _
                            "MaritalStatus," & _
                            "PostWithSerialNo," & _
                            "Department," & _
                            "EmpAddress," & _
                            "AppointmentDate," & _
                            "StatementDate," & _
                            "StatementPlace," & _
                            "EstablishmentName," & _
                            "EstAddress1," & _
                            "EstAddress2," & _
                            "EstAddress3," & _
                            "EmployerDesignation," & _
                            "EmployeeID," & _
                            "DeductorID" & _
                            ")  VALUES (" & _
                            "@NominationFiledDate, " & _
                            "@ReferenceNo, " & _
                            "@NomineeRecordedDate, " & _
                            "@ModifiedReferenceNo, " & _
                            "@ModifiedDate, " & _
                            "@ModificationDetails, " & _
                            "@EmpReligen, " & _
                            "@Witness1Name, " & _
                            "@Witness1Address, " & _
                            "@Witness2Name, " & _
                            "@Witness2Address, " & _
                            "@NominationForm, " & _
                            "@ReceivedDate, " & _
                            "@EmpSex, " & _
                            "@MaritalStatus, " & _
                            "@PostWithSerialNo, " & _
                            "@Department, " & _
                            "@EmpAddress, " & _
                            "@AppointmentDate, " & _
                            "@StatementDate, " & _
                            "@StatementPlace, " & _
                            "@EstablishmentName, " & _
                            "@EstAddress1, " & _
                            "@EstAddress2, " & _
                            "@EstAddress3, " & _
                            "@EmployerDesignation, " & _
                            "@EmployeeID, " & _
                            "@DeductorID)"
            cmdSave = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmdSave.Transaction = trnSave
            ' Every value is passed as the box's text, including the dates and the two ids, so any
            ' conversion to the column types happens on the server.
            cmdSave.Parameters.AddWithValue("@NominationFiledDate", txtNomineeFiledDate.Text)
            cmdSave.Parameters.AddWithValue("@ReferenceNo", txtReferenceNo.Text)
            cmdSave.Parameters.AddWithValue("@NomineeRecordedDate", txtRecordingDate.Text)
            cmdSave.Parameters.AddWithValue("@ModifiedReferenceNo", txtRecordedNo.Text)
            cmdSave.Parameters.AddWithValue("@ModifiedDate", txtModificationDate.Text)
            cmdSave.Parameters.AddWithValue("@ModificationDetails", txtModification.Text)
            cmdSave.Parameters.AddWithValue("@EmpReligen", cboReligen.Text)
            cmdSave.Parameters.AddWithValue("@Witness1Name", txtWitness1Name.Text)
            cmdSave.Parameters.AddWithValue("@Witness1Address", txtWitness1Address.Text)
            cmdSave.Parameters.AddWithValue("@Witness2Name", txtWitness2Name.Text)
            cmdSave.Parameters.AddWithValue("@Witness2Address", txtWitness2Address.Text)
            cmdSave.Parameters.AddWithValue("@NominationForm", txtForm.Text)
            cmdSave.Parameters.AddWithValue("@ReceivedDate", txtFiledDate.Text)
            cmdSave.Parameters.AddWithValue("@EmpSex", cboSex.Text)
            cmdSave.Parameters.AddWithValue("@MaritalStatus", cboMaritalStatus.Text)
            cmdSave.Parameters.AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
            cmdSave.Parameters.AddWithValue("@Department", txtDepartment.Text)
            cmdSave.Parameters.AddWithValue("@EmpAddress", txtEmployeeAddress.Text)
            cmdSave.Parameters.AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
            cmdSave.Parameters.AddWithValue("@StatementDate", txtStatemetDate.Text)
            cmdSave.Parameters.AddWithValue("@StatementPlace", txtStamentPlace.Text)
            cmdSave.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
            cmdSave.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
            cmdSave.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
            cmdSave.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
            cmdSave.Parameters.AddWithValue("@EmployerDesignation", txtEmployerDesignation.Text)
            cmdSave.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            cmdSave.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            cmdSave.ExecuteNonQuery()
            ' The flag is set only after the commit, so btnSave_Click reloads only data that was
            ' really stored.
            trnSave.Commit()
            blnFormHSaved = True

            MsgBox("Data Saved", MsgBoxStyle.Information)

        Catch ex As Exception
            ' trnSave is Nothing if BeginTransaction failed, and its Connection becomes Nothing
            ' once the transaction has completed, so Rollback is tried only on a still-pending
            ' transaction.
            If trnSave IsNot Nothing AndAlso trnSave.Connection IsNot Nothing Then trnSave.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever the combo text changes, but only a real list selection fills the form. The
    ''' order is: clear the form-specific fields, copy employee data from the bound row, then let
    ''' LoadFormH overlay any saved row.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboEmployeeName.TextChanged
        If cboEmployeeName.SelectedIndex <> -1 Then
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8)

            ClearFields()

            ' Column 1 is NamePrefix; it is shown but neither saved nor sent to the report.
            cboPrefix.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1))
            cboSex.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2))

            ' MaritalStatus holds a code. "0" picks the first list entry and "1" the second;
            ' anything else, such as NULL (turned into "") or "2", leaves nothing selected.
            Dim strMaritalStatus As String = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3))
            If strMaritalStatus = "0" Then
                cboMaritalStatus.SelectedIndex = 0
            ElseIf strMaritalStatus = "1" Then
                cboMaritalStatus.SelectedIndex = 1
            Else
                cboMaritalStatus.SelectedIndex = -1
            End If

            txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4))
            ' Column 5 is the employee's designation from EmployeeInfo; it fills the post box,
            ' which a saved row may then override.
            txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5))
            txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6))
            ' Column 7 is the joined address; if the query returned NULL there, the box becomes
            ' empty.
            txtEmployeeAddress.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7))
            ' Column 9, the city, becomes both the statement place and the declaration place. Only
            ' the statement place is saved, so the declaration place always follows the city.
            txtStamentPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))
            txtDeclarationPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))


            LoadFormH(intEmployeeId, intDeductorId)
            cboEmployeeName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Empties the form-specific fields and sets the filed date to today; the employee-derived and
    ''' establishment fields are left as they are.
    ''' </summary>
    Private Sub ClearFields()
        txtNomineeFiledDate.Text = ""
        txtReferenceNo.Text = ""
        txtRecordingDate.Text = ""
        txtRecordedNo.Text = ""
        txtModificationDate.Text = ""
        txtModification.Text = ""
        cboReligen.Text = ""
        txtWitness1Name.Text = ""
        txtWitness1Address.Text = ""
        txtWitness2Name.Text = ""
        txtWitness2Address.Text = ""
        txtEmpReferenceNo.Text = ""
        txtForm.Text = ""
        txtFiledDate.Text = Format(Date.Today, "dd/MM/yyyy")
        cboEmployeeName.SelectedIndex = cboEmployeeName.SelectedIndex
    End Sub

    ''' <summary>
    ''' Builds a new FormH, sets it as FormToPrint with bytePrintForm at Print_Forms.None, fills it
    ''' and opens frmPrint.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormH
        bytePrintForm = Print_Forms.None
        crFormH = Nothing
        ' crFormH and FormToPrint refer to the same new instance, so the values PopulateFormH
        ' writes land on the object held in FormToPrint before frmPrint is shown.
        crFormH = FormToPrint
        PopulateFormH()
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes the saved row for the current intEmployeeId and intDeductorId, then clears the
    ''' form-specific fields. The employee-derived and establishment fields stay on screen, so
    ''' saving again recreates a row from them.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM " & _
                    "dbo.[FormH] WHERE DeductorID=" & intDeductorId.ToString & _
                    " AND EmployeeID=" & intEmployeeId.ToString & ""
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' As in LoadFormH, the shared reader is closed before the connection runs another command,
        ' and it is closed again right after because the delete returns no rows to read.
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()

        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted", MsgBoxStyle.OkOnly)

        cboEmployeeName.Focus()
    End Sub
End Class
