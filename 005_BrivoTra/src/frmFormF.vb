' Builds the Form F screen for one employee of the current deductor, saves and deletes its data,
' and fills a Crystal report from it. Load lists the deductor's employees and copies establishment
' details from frmOrganisationIndex. Choosing an employee fills fields from the master row, then
' from any saved FormF row, then from saved nominee rows. Save and Delete change the FormF and
' GratuityNomineeDetails rows together in one transaction on cnTpForms. Preview and Print copy the
' current control text into a new report object. All methods share the module-level StrSql,
' cnTpForms and sqlReaderTPForms, so each one closes the shared reader before it runs another
' command.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmFormF

    ''' <summary>
    ''' Report object that PopulateFormF writes into. Preview and Print replace it with a new
    ''' instance each time, so every run starts from a blank report.
    ''' </summary>
    Dim crFormF As New FormF

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Opens a preview window that shows the current field values in a fresh report instance.
        Dim frmForm_F As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        frmForm_F.Text = "Form-F Preview - " & cboEmployeeName.Text
        ' A new FormF is created on each preview. A viewer opened earlier still holds its own
        ' instance, so filling this one does not change the earlier window.
        crFormF = Nothing
        crFormF = New FormF
        ' The text objects are filled before the object is handed to the viewer, so the first
        ' render already shows the values.
        PopulateFormF()


        frmForm_F.crsReportViewer.ReportSource = crFormF

        frmForm_F.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies control text into the report's text objects by object name through SetCrText. Each
    ''' name string must match a text object in the FormF report. Only the first three nominee grid
    ''' rows reach the report. Preview and Print both call this after they have pointed crFormF at a
    ''' new report.
    ''' </summary>
    Private Sub PopulateFormF()

        SetCrText(crFormF, "txtEstablishmentName", txtNameofEstablishment.Text)
        ' The three establishment boxes are joined with ", ". Load already fills each box with two
        ' parts joined by ", ", so the report line can hold up to six parts.
        SetCrText(crFormF, "txtEstablishmentAddress", txtEstablishmentAddress.Text & ", " & txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)

        SetCrText(crFormF, "txtEmployeeName", cboEmployeeName.Text)
        SetCrText(crFormF, "ExcludingHusbandDate", txtExcludingEmployeeHusbandDate.Text)
        ' Nominee name (column 0) and address (column 1) share one report field. For example,
        ' "Sita" and "Howrah" give "Sita, Howrah", and an empty row gives just ", ".
        SetCrText(crFormF, "txtNominee1", sprNominee_Sheet1.Cells(0, 0).Text & ", " & sprNominee_Sheet1.Cells(0, 1).Text)
        SetCrText(crFormF, "txtRelationship1", sprNominee_Sheet1.Cells(0, 2).Text)
        SetCrText(crFormF, "txtAgeOfNominee1", sprNominee_Sheet1.Cells(0, 3).Text)
        SetCrText(crFormF, "txtProportion1", sprNominee_Sheet1.Cells(0, 4).Text)
        SetCrText(crFormF, "txtNominee2", sprNominee_Sheet1.Cells(1, 0).Text & ", " & sprNominee_Sheet1.Cells(1, 1).Text)
        SetCrText(crFormF, "txtRelationship2", sprNominee_Sheet1.Cells(1, 2).Text)
        SetCrText(crFormF, "txtAgeOfNominee2", sprNominee_Sheet1.Cells(1, 3).Text)
        SetCrText(crFormF, "txtProportion2", sprNominee_Sheet1.Cells(1, 4).Text)
        SetCrText(crFormF, "txtNominee3", sprNominee_Sheet1.Cells(2, 0).Text & ", " & sprNominee_Sheet1.Cells(2, 1).Text)
        SetCrText(crFormF, "txtRelationship3", sprNominee_Sheet1.Cells(2, 2).Text)
        SetCrText(crFormF, "txtAgeOfNominee3", sprNominee_Sheet1.Cells(2, 3).Text)
        SetCrText(crFormF, "txtProportion3", sprNominee_Sheet1.Cells(2, 4).Text)
        ' The same combo text also fills txtEmployeeName, so both report fields always match.
        SetCrText(crFormF, "txtEmployeeNameFull", cboEmployeeName.Text)
        SetCrText(crFormF, "txtSex", cboSex.Text)
        SetCrText(crFormF, "txtReligen", cboReligen.Text)
        SetCrText(crFormF, "txtMaritalStatus", cboMaritalStatus.Text)
        SetCrText(crFormF, "txtDepartment", txtDepartment.Text)
        SetCrText(crFormF, "txtPostWithSerialNo", txtPostWithSerialNo.Text)
        SetCrText(crFormF, "txtAppointmentDate", txtAppointmentDate.Text)
        SetCrText(crFormF, "txtVillage", txtVillage.Text)
        SetCrText(crFormF, "txtThana", txtThana.Text)
        SetCrText(crFormF, "txtSubDivision", txtSubDivision.Text)
        SetCrText(crFormF, "txtPostOffice", txtPostOffice.Text)
        SetCrText(crFormF, "txtDistrict", txtDistrict.Text)
        SetCrText(crFormF, "txtState", cboState.Text)
        SetCrText(crFormF, "txtStamentPlace", txtStamentPlace.Text)
        SetCrText(crFormF, "txtStatemetDate", txtStatemetDate.Text)
        SetCrText(crFormF, "txtNameWitness1", txtWitness1Name.Text)
        SetCrText(crFormF, "txtAddressWitness1", txtWitness1Address.Text)
        SetCrText(crFormF, "txtNameWitness2", txtWitness2Name.Text)
        SetCrText(crFormF, "txtAddressWitness2", txtWitness2Address.Text)
        SetCrText(crFormF, "txtDeclarationPlace", txtDecarationPlace.Text)
        SetCrText(crFormF, "txtDeclarationDate", txtDeclarationDate.Text)
        SetCrText(crFormF, "txtReferenceNo", txtReferenceNo.Text)
        SetCrText(crFormF, "txtCertificateDate", txtCertificateDate.Text)
        SetCrText(crFormF, "txtEmployerDesignation", txtEmployerDesignation.Text)
        SetCrText(crFormF, "txtNameofEstablishment", txtNameofEstablishment.Text)
        ' The establishment address is also sent as three separate lines, one per box, next to the
        ' joined copy sent to txtEstablishmentAddress.
        SetCrText(crFormF, "txtAddressofEstablishment", txtEstablishmentAddress.Text)
        SetCrText(crFormF, "txtAddressofEstablishment1", txtEstablishmentAddress2.Text)
        SetCrText(crFormF, "txtAddressofEstablishment2", txtEstablishmentAddress3.Text)
        SetCrText(crFormF, "txtAckDate", txtAckDate.Text)

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres the title labels, applies the optional theme, binds the employee list and sets the
    ''' establishment fields and today's dates.
    ''' </summary>
    Private Sub frmFormF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres each label horizontally. For a form 800 wide and a label 200 wide, x = 400 - 100
        ' = 300. The Double result is converted to Integer for the Point.
        Label2.Location = New Point(Me.Width / 2 - Label2.Width / 2, 0)
        Label1.Location = New Point(Me.Width / 2 - Label1.Width / 2, 23)
        lblFiilFromSave.Location = New Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 40)

        If blnApplyColorTheme = True Then
            ' The theme images are borrowed from controls on another form's default instance, so
            ' that form must hold the images.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Dim adaEmpPro As New SqlDataAdapter
        Dim dst As New DataSet
        Dim dtbEmpList As New DataTable
        ' Column order matters: cboEmployeeName_TextChanged reads the row by position, with 1 Sex,
        ' 2 MaritalStatus, 3 Department, 4 Designation, 5 JoinDate, 6-8 Address1-3, 9 City, 10
        ' District, 11 State and 12 EmployeeId. Isnull keeps a missing middle or last name from
        ' turning the whole name into NULL. For example, "Ram" with no middle name and last name
        ' "Das" gives "Ram  Das", with two spaces.
        StrSql = "SELECT FirstName + ' ' + Isnull(MiddleName,'') + " & _
                 "' ' + Isnull(LastName,'') " & _
                 ",Sex,MaritalStatus,Department,Designation,JoinDate,Address1,Address2,Address3,City,District,State,EmployeeId " & _
                 "FROM [EmployeeInfo] WHERE DeductorId=" & _
                 intDeductorId.ToString & " ORDER BY FirstName"
        adaEmpPro = New SqlDataAdapter(StrSql, cnTpForms)
        adaEmpPro.Fill(dst, "EmpList")
        dtbEmpList = dst.Tables(0)
        ' Column 0, the built full name, is what the combo shows. Each item is a DataRowView of
        ' the EmpList table.
        cboEmployeeName.DataSource = dtbEmpList
        cboEmployeeName.DisplayMember = dtbEmpList.Columns(0).ColumnName
        ' With no employees for this deductor the index stays -1, and intEmployeeId keeps its
        ' previous value.
        If Not cboEmployeeName.SelectedIndex = -1 Then
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(12)
        End If
        ' Reads the text currently shown on frmOrganisationIndex's default instance, so that
        ' form's fields must already hold the organisation's data. Empty name parts still leave
        ' their separating spaces.
        txtNameofEstablishment.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEmployerDesignation.Text = frmOrganisationIndex.txtDesignation.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        ' The date boxes default to today, formatted as day/month/year with two-digit day and
        ' month. A saved FormF row read later replaces these values.
        txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtStatemetDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtCertificateDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtAckDate.Text = Format(Date.Today, "dd/MM/yyyy")

        LoadReligenCombo("EmpReligen", "FormF", cboReligen)


    End Sub

    ''' <summary>
    ''' Runs only while a list entry is selected. Order matters: ClearFields, then master values,
    ''' then LoadFormF, whose saved row overwrites the master values, then nominees.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        If Not cboEmployeeName.SelectedIndex = -1 Then
            ClearFields()
            ' Column 1 is Sex. A DBNull becomes "" before Trim, so an employee with no sex
            ' recorded leaves the combo blank.
            cboSex.Text = Trim(IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1)))

            ' Only the exact text "Male" hides the husband-exclusion date. A blank or any other
            ' value shows it.
            If cboSex.Text = "Male" Then
                Label35.Visible = False
                txtExcludingEmployeeHusbandDate.Visible = False
            Else
                Label35.Visible = True
                txtExcludingEmployeeHusbandDate.Visible = True
            End If
            ' Column 2 holds the marital status as a code. "0" and "1" select the first and second
            ' combo entries, and anything else, including DBNull, clears the selection. A numeric
            ' 1 converts to the string "1".
            Dim strMarStatusIndex As String = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2))

            If strMarStatusIndex = "0" Then
                cboMaritalStatus.SelectedIndex = 0
            ElseIf strMarStatusIndex = "1" Then
                cboMaritalStatus.SelectedIndex = 1
            Else
                cboMaritalStatus.SelectedIndex = -1
            End If

            ' Columns 3 to 11 each become "" when DBNull, so a missing master value clears the
            ' field instead of leaving the previous employee's text.
            txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3))
            txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4))
            ' JoinDate is converted to text with the current culture's default format, not the
            ' dd/MM/yyyy format used for the other dates.
            txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5))
            ' Address1, Address2 and Address3 go to Village, Thana and SubDivision, City goes to
            ' Post Office, and District to District.
            txtVillage.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6))
            txtThana.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7))
            txtSubDivision.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8))
            txtPostOffice.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))
            txtDistrict.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10))
            cboState.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(11)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(11))
            ' EmployeeId is read without a DBNull check. The value becomes the key that LoadFormF,
            ' LoadNomineeDetails, Save and Delete all use.
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(12)
            ' City (column 9) is also the default place for the statement, the declaration and the
            ' acknowledgement, until a saved row replaces it.
            txtStamentPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))
            txtDecarationPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))
            txtAckPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))
            ' Nominees load after the saved form row, whose absence clears the grid.
            LoadFormF(intEmployeeId, intDeductorId)
            LoadNomineeDetails(intEmployeeId, intDeductorId)
            cboEmployeeName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current employee's FormF row and nominee rows as one unit. Either both are
    ''' replaced or, on any error, neither changes.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim sqlTran As SqlTransaction = Nothing
        Dim blnFormFSaved As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Deleting first and then inserting leaves exactly one FormF row per deductor and
            ' employee, whether or not a row already existed.
            StrSql = "DELETE FROM dbo.[FormF] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
            ' From this point every command on cnTpForms must carry sqlTran. For that reason the
            ' reload at the end runs only after the commit.
            sqlTran = cnTpForms.BeginTransaction()
            Dim sqlCmd As SqlCommand = New SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlCmd.ExecuteReader().Close()
            StrSql = "INSERT INTO dbo.[FormF] " & _
                   "(DateOfExcludingEmployeesHusband,EmpReligen,Village,Thana,SubDivision,PostOffice,Witness1Name,Witness1Address,Witness2Name,Witness2Address," & _
                   "DeclarationPlace,DeclarationDate,ReferenceNo,CertificateDate,FiledDate,AckDate,AckPlace,EmployeeName,EmployeeSex,MaritalStatus,Department,PostWithSerialNo," & _
                   "AppointmentDate,StatementDate,StatementPlace,EstablishmentName,EmployerDesignation,EstAddress1,EstAddress2,EstAddress3,EmployeeID,DeductorID) " & _
                   " VALUES (@DateOfExcludingEmployeesHusband, @EmpReligen, @Village, @Thana, " & _
                   "@SubDivision, @PostOffice, @Witness1Name, @Witness1Address, @Witness2Name, " & _
                   "@Witness2Address, @DeclarationPlace, @DeclarationDate, @ReferenceNo, @CertificateDate, " & _
                   "@FiledDate, @AckDate, @AckPlace, " & _
                   "@EmployeeName, @EmployeeSex, @MaritalStatus, @Department, @PostWithSerialNo, " & _
                   "@AppointmentDate, @StatementDate, @StatementPlace, @EstablishmentName, @EmployerDesignation, " & _
                   "@EstAddress1, @EstAddress2, @EstAddress3, @EmployeeID, @DeductorID)"
            ' Every value is passed as a string, including the dates and both IDs, so the server
            ' converts each one to its column's type. Date text is in the dd/MM/yyyy form that the
            ' date boxes are given.
            Dim cmda = New SqlCommand(StrSql, cnTpForms, sqlTran)
            cmda.Parameters.AddWithValue("@DateOfExcludingEmployeesHusband", txtExcludingEmployeeHusbandDate.Text)
            cmda.Parameters.AddWithValue("@EmpReligen", cboReligen.Text)
            cmda.Parameters.AddWithValue("@Village", txtVillage.Text)
            cmda.Parameters.AddWithValue("@Thana", txtThana.Text)
            cmda.Parameters.AddWithValue("@SubDivision", txtSubDivision.Text)
            cmda.Parameters.AddWithValue("@PostOffice", txtPostOffice.Text)
            cmda.Parameters.AddWithValue("@Witness1Name", txtWitness1Name.Text)
            cmda.Parameters.AddWithValue("@Witness1Address", txtWitness1Address.Text)
            cmda.Parameters.AddWithValue("@Witness2Name", txtWitness2Name.Text)
            cmda.Parameters.AddWithValue("@Witness2Address", txtWitness2Address.Text)
            cmda.Parameters.AddWithValue("@DeclarationPlace", txtDecarationPlace.Text)
            cmda.Parameters.AddWithValue("@DeclarationDate", txtDeclarationDate.Text)
            cmda.Parameters.AddWithValue("@ReferenceNo", txtReferenceNo.Text)
            cmda.Parameters.AddWithValue("@CertificateDate", txtCertificateDate.Text)
            cmda.Parameters.AddWithValue("@FiledDate", txtFiledDate.Text)
            cmda.Parameters.AddWithValue("@AckDate", txtAckDate.Text)
            cmda.Parameters.AddWithValue("@AckPlace", txtAckPlace.Text)
            cmda.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            cmda.Parameters.AddWithValue("@EmployeeSex", cboSex.Text)
            cmda.Parameters.AddWithValue("@MaritalStatus", cboMaritalStatus.Text)
            cmda.Parameters.AddWithValue("@Department", txtDepartment.Text)
            cmda.Parameters.AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
            cmda.Parameters.AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
            cmda.Parameters.AddWithValue("@StatementDate", txtStatemetDate.Text)
            cmda.Parameters.AddWithValue("@StatementPlace", txtStamentPlace.Text)
            cmda.Parameters.AddWithValue("@EstablishmentName", txtNameofEstablishment.Text)
            cmda.Parameters.AddWithValue("@EmployerDesignation", txtEmployerDesignation.Text)
            cmda.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
            cmda.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
            cmda.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
            cmda.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            cmda.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            cmda.ExecuteNonQuery()
            ' Nominees are saved after the form row, in the same transaction.
            SaveNomineeDetails(sqlTran)
            sqlTran.Commit()
            blnFormFSaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Connection is Nothing once the transaction has been committed or rolled back. The
            ' check keeps Rollback from being called on a finished transaction.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            ' Runs on success and on failure, so the shared reader is closed before any later
            ' command uses the connection.
            sqlReaderTPForms.Close()
        End Try
        ' Reloads only after a successful commit, so the fields and the saved-data label show what
        ' was actually stored.
        If blnFormFSaved Then LoadFormF(intEmployeeId, intDeductorId)
    End Sub
    ''' <summary>
    ''' Replaces the nominee rows for the current employee with the grid contents: all rows are
    ''' deleted, then one insert per grid row, all in the caller's transaction; an error goes back
    ''' to the caller, which rolls back.
    ''' </summary>
    Private Sub SaveNomineeDetails(ByVal sqlTran As SqlTransaction)
        ' Grid row index, also used to pick the cell values for each insert.
        Dim intRowIndex As Integer
        Try
            ' The cursor is reset by btnSave_Click's Finally, not here.
            Me.Cursor = Cursors.WaitCursor
            StrSql = "DELETE FROM dbo.[GratuityNomineeDetails] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
            Dim sqlCmd As SqlCommand = New SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlCmd.ExecuteReader().Close()
            ' Inserts rows 0 to NonEmptyRowCount - 1. When the grid is empty no row is inserted,
            ' so the employee is left with no nominees after the delete above.
            For intRowIndex = 0 To sprNominee_Sheet1.NonEmptyRowCount - 1
                ' Called once per row inside the same transaction. Its result is read from
                ' intNomineeId when the parameters are built, so it must run before them.
                GenerateNomineeID(sqlTran)
                StrSql = "INSERT INTO dbo.[GratuityNomineeDetails] " & _
                         "(NomineeName,NomineeAddress,NomineeRelationship,NomineeAge,NomineeGratuityProportion,DeductorID,EmployeeID,NomineeID)" & _
                         "  VALUES (@NomineeName, @NomineeAddress, " & _
                         "@NomineeRelationship, @NomineeAge, " & _
                         "@NomineeGratuityProportion, " & _
                         "@DeductorID, @EmployeeID, @NomineeID)"
                Dim cmda = New SqlCommand(StrSql, cnTpForms, sqlTran)
                cmda.Parameters.AddWithValue("@NomineeName", sprNominee_Sheet1.Cells(intRowIndex, 0).Text)
                cmda.Parameters.AddWithValue("@NomineeAddress", sprNominee_Sheet1.Cells(intRowIndex, 1).Text)
                cmda.Parameters.AddWithValue("@NomineeRelationship", sprNominee_Sheet1.Cells(intRowIndex, 2).Text)
                cmda.Parameters.AddWithValue("@NomineeAge", sprNominee_Sheet1.Cells(intRowIndex, 3).Text)
                cmda.Parameters.AddWithValue("@NomineeGratuityProportion", sprNominee_Sheet1.Cells(intRowIndex, 4).Text)
                cmda.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
                cmda.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
                cmda.Parameters.AddWithValue("@NomineeID", intNomineeId.ToString)
                cmda.ExecuteNonQuery()
            Next intRowIndex
        Catch ex As Exception
            ' Rethrows the original exception so that btnSave_Click's handler rolls back both the
            ' FormF row and the nominee rows.
            Throw
        Finally
            sqlReaderTPForms.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the fields from the saved FormF row for the given employee and deductor. When no row
    ''' exists, it hides the saved-data label and resets the form-specific fields.
    ''' </summary>
    Private Sub LoadFormF(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        ' The religion list is reloaded before cboReligen.Text is set from the saved row.
        LoadReligenCombo("EmpReligen", "FormF", cboReligen)
        Try
            StrSql = "SELECT * FROM  dbo.[FormF] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed before the new one opens, so the connection never has
            ' two readers open at once.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                ' Each row read overwrites every field. If several rows matched, the values from
                ' the last row remain.
                While sqlReaderTPForms.Read
                    ' The saved EmployeeID is kept in intFormFAssesseeNo.
                    intFormFAssesseeNo = sqlReaderTPForms.Item("EmployeeID")
                    cboReligen.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpReligen")), "", sqlReaderTPForms.Item("EmpReligen"))
                    txtExcludingEmployeeHusbandDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("DateOfExcludingEmployeesHusband")), "", sqlReaderTPForms.Item("DateOfExcludingEmployeesHusband"))

                    txtVillage.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Village")), "", sqlReaderTPForms.Item("Village"))
                    txtThana.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Thana")), "", sqlReaderTPForms.Item("Thana"))
                    txtSubDivision.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SubDivision")), "", sqlReaderTPForms.Item("SubDivision"))
                    txtPostOffice.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PostOffice")), "", sqlReaderTPForms.Item("PostOffice"))
                    txtWitness1Name.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Witness1Name")), "", sqlReaderTPForms.Item("Witness1Name"))
                    txtWitness1Address.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Witness1Address")), "", sqlReaderTPForms.Item("Witness1Address"))
                    txtWitness2Name.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Witness2Name")), "", sqlReaderTPForms.Item("Witness2Name"))
                    txtWitness2Address.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Witness2Address")), "", sqlReaderTPForms.Item("Witness2Address"))
                    txtDecarationPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeclarationPlace")), "", sqlReaderTPForms.Item("DeclarationPlace"))
                    txtDeclarationDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeclarationDate")), "", sqlReaderTPForms.Item("DeclarationDate"))
                    txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReferenceNo")), "", sqlReaderTPForms.Item("ReferenceNo"))

                    txtCertificateDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CertificateDate")), "", sqlReaderTPForms.Item("CertificateDate"))
                    txtFiledDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("FiledDate")), "", sqlReaderTPForms.Item("FiledDate"))
                    txtAckDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AckDate")), "", sqlReaderTPForms.Item("AckDate"))
                    txtAckPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AckPlace")), "", sqlReaderTPForms.Item("AckPlace"))
                    ' The saved values replace the master values that cboEmployeeName_TextChanged
                    ' set just before this call, including name, sex, marital status, department
                    ' and appointment date.
                    cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeName")), "", sqlReaderTPForms.Item("EmployeeName"))
                    cboSex.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeSex")), "", sqlReaderTPForms.Item("EmployeeSex"))
                    cboMaritalStatus.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MaritalStatus")), "", sqlReaderTPForms.Item("MaritalStatus"))
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Department")), "", sqlReaderTPForms.Item("Department"))
                    txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PostWithSerialNo")), "", sqlReaderTPForms.Item("PostWithSerialNo"))
                    txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AppointmentDate")), "", sqlReaderTPForms.Item("AppointmentDate"))
                    txtStatemetDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("StatementDate")), "", sqlReaderTPForms.Item("StatementDate"))
                    txtStamentPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("StatementPlace")), "", sqlReaderTPForms.Item("StatementPlace"))
                    txtNameofEstablishment.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstablishmentName")), "", sqlReaderTPForms.Item("EstablishmentName"))
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerDesignation")), "", sqlReaderTPForms.Item("EmployerDesignation"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress1")), "", sqlReaderTPForms.Item("EstAddress1"))
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress2")), "", sqlReaderTPForms.Item("EstAddress2"))
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress3")), "", sqlReaderTPForms.Item("EstAddress3"))
                    ' Shows the user that the fields now come from a saved form.
                    lblFiilFromSave.Visible = True
                End While
            Else
                lblFiilFromSave.Visible = False
                ' No saved row, so ClearFields resets the witness, reference and date fields and
                ' empties the nominee grid. The master values set by the caller remain.
                ClearFields()
            End If

        Catch ex As Exception
        Finally
            ' Any exception is caught and discarded above, so fields filled before the error keep
            ' their values. This Finally still closes the reader.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes saved nominee rows into the grid starting at row 0, one grid row per record, or
    ''' blanks every grid row when none exist.
    ''' </summary>
    Private Sub LoadNomineeDetails(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM  dbo.[GratuityNomineeDetails] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                ' Records go into grid rows in the order the server returns them, because the
                ' query has no ORDER BY.
                Dim intRow As Integer = 0
                While sqlReaderTPForms.Read
                    ' Columns 0-4 hold name, address, relationship, age and proportion, the same
                    ' layout that SaveNomineeDetails and PopulateFormF read.
                    sprNominee_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeName")), "", sqlReaderTPForms.Item("NomineeName"))
                    sprNominee_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeAddress")), "", sqlReaderTPForms.Item("NomineeAddress"))
                    sprNominee_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeRelationship")), "", sqlReaderTPForms.Item("NomineeRelationship"))
                    sprNominee_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeAge")), "", sqlReaderTPForms.Item("NomineeAge"))
                    sprNominee_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeGratuityProportion")), "", sqlReaderTPForms.Item("NomineeGratuityProportion"))
                    intRow = intRow + 1
                End While

            Else
                ' Blanks all five columns of every grid row, so an employee without saved nominees
                ' shows an empty grid.
                For interator As Integer = 0 To sprNominee_Sheet1.RowCount - 1
                    sprNominee_Sheet1.Cells(interator, 0).Text = ""
                    sprNominee_Sheet1.Cells(interator, 1).Text = ""
                    sprNominee_Sheet1.Cells(interator, 2).Text = ""
                    sprNominee_Sheet1.Cells(interator, 3).Text = ""
                    sprNominee_Sheet1.Cells(interator, 4).Text = ""
                Next

            End If



        Catch ex As Exception
        Finally
            ' Runs even when the read fails. Errors are caught and discarded, leaving the grid as
            ' far as it was filled.
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Resets only the fields that belong to the saved form: the husband-exclusion date, religion,
    ''' witnesses and reference number are emptied, the statement, declaration, certificate, filed
    ''' and acknowledgement dates go back to today, and the nominee grid is blanked. The
    ''' master-derived and establishment fields are left unchanged.
    ''' </summary>
    Private Sub ClearFields()
        txtExcludingEmployeeHusbandDate.Text = ""
        cboReligen.SelectedIndex = -1
        txtWitness1Name.Text = ""
        txtWitness1Address.Text = ""
        txtWitness2Name.Text = ""
        txtWitness2Address.Text = ""
        ' Dates are reset to today rather than emptied, so a new form always starts with current
        ' dates.
        txtDeclarationDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtReferenceNo.Text = ""
        txtCertificateDate.Text = Format(Date.Today, "dd/MM/yyyy")

        txtFiledDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtAckDate.Text = Format(Date.Today, "dd/MM/yyyy")
        cboEmployeeName.SelectedIndex = cboEmployeeName.SelectedIndex
        txtStatemetDate.Text = Format(Date.Today, "dd/MM/yyyy")

        ' Clears every grid row up to RowCount, not just the non-empty rows.
        For interator As Integer = 0 To sprNominee_Sheet1.RowCount - 1
            sprNominee_Sheet1.Cells(interator, 0).Text = ""
            sprNominee_Sheet1.Cells(interator, 1).Text = ""
            sprNominee_Sheet1.Cells(interator, 2).Text = ""
            sprNominee_Sheet1.Cells(interator, 3).Text = ""
            sprNominee_Sheet1.Cells(interator, 4).Text = ""
        Next

    End Sub

    ''' <summary>
    ''' Fills a new FormF instance and shows frmPrint. crFormF and FormToPrint point to the same
    ''' object, so PopulateFormF's values are in the report that frmPrint uses.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormF
        ' Print_Forms.None is stored in bytePrintForm before frmPrint is shown.
        bytePrintForm = Print_Forms.None
        crFormF = Nothing
        crFormF = FormToPrint
        PopulateFormF()

        frmPrint.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Removes the current employee's FormF row and nominee rows in one transaction. On failure it
    ''' rolls back and leaves the screen unchanged.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim sqlTran As SqlTransaction = Nothing
        Try
            StrSql = "DELETE FROM dbo.[FormF] WHERE DeductorId=" & intDeductorId.ToString & "And EmployeeID=" & intEmployeeId.ToString & ""
            ' The shared reader is closed before the transaction starts, because the connection
            ' must not have an open reader when the delete runs.
            sqlReaderTPForms.Close()
            sqlTran = cnTpForms.BeginTransaction()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' The delete is run through ExecuteReader, and the reader is closed at once so the
            ' next command can use the connection.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            sqlReaderTPForms.Close()

            StrSql = "DELETE FROM dbo.[GratuityNomineeDetails] WHERE DeductorID=" & intDeductorId.ToString & "And EmployeeID=" & intEmployeeId.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            sqlReaderTPForms.Close()
            sqlTran.Commit()
        Catch ex As Exception
            ' Rolls back only a transaction that has not finished. Exit Sub then skips the
            ' clearing below, so the fields still show the data that was not deleted.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Runs only after a successful commit. It resets the form fields and hides the saved-data
        ' label, because no saved row remains.
        ClearFields()
        lblFiilFromSave.Visible = False
        cboEmployeeName.Focus()
        MsgBox("Date Deleted")
    End Sub

End Class
