' Lets the user prepare a gratuity nomination (Form G) for one employee of the current deductor:
' pick the employee, edit the details and nominee grid, store them, and show them as a Crystal
' Reports document. Load fills the employee list and establishment defaults. Picking an employee
' fills the fields from that employee's row, then the nominee grid, then any stored FormG row,
' which overrides earlier values. Saving replaces the stored FormG and nominee rows inside one
' transaction. The shared connection, StrSql, command and reader variables and
' intEmployeeId/intDeductorId link these steps, so the shared reader is closed before each new
' command.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmFormG
    ''' <summary>
    ''' Report document that PopulateFormG writes into; preview and print each replace it with a new
    ''' FormG before filling it.
    ''' </summary>
    Dim crFormG As FormG
    ''' <summary>
    ''' Set False when SaveFormG starts and True only after its commit succeeds; btnSave_Click reads
    ''' it to decide whether to reload the stored record.
    ''' </summary>
    Dim blnFormGSaved As Boolean

    ''' <summary>
    ''' Makes the form an MDI child of frmTaxProMainForm's default instance, so it opens inside the
    ''' main window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Builds a new FormG on every click, so text from an earlier preview cannot remain;
    ''' PopulateFormG must run after the new instance exists and before it is handed to the viewer.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim crFrmGRpt As New frmRepPreview
        Cursor = Cursors.WaitCursor
        ' The preview window's title carries the employee name exactly as the combo shows it, even
        ' if the name was typed rather than picked.
        crFrmGRpt.Text = "Form-G Preview - " + cboEmployeeName.Text
        crFormG = Nothing
        crFormG = New FormG

        ' Fills the report from whatever the controls show now, including edits that have not been
        ' saved.
        PopulateFormG()

        crFrmGRpt.crsReportViewer.ReportSource = crFormG
        crFrmGRpt.Show()

        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Copies control text into the report's named text objects through TPFormMain.SetCrText, one
    ''' call per field. crFormG must already hold a report instance, so preview and print create it
    ''' before calling here. The report shows what is on screen, not what is stored.
    ''' </summary>
    Private Sub PopulateFormG()
        TPFormMain.SetCrText(crFormG, "txtEstablishmentName", txtEstablishmentName.Text)
        ' Joins the three address boxes with ", ". For example, "1 Road, Area", "Town, District"
        ' and "City, State" become "1 Road, Area, Town, District, City, State"; empty boxes still
        ' leave their separators behind.
        TPFormMain.SetCrText(crFormG, "txtEstablishmentAddress", txtEstablishmentAddress.Text & ", " & txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)
        TPFormMain.SetCrText(crFormG, "txtEmployeeName", cboEmployeeName.Text)
        TPFormMain.SetCrText(crFormG, "txtWithEffectFrom", txtWithEffectFrom.Text)
        TPFormMain.SetCrText(crFormG, "txtInManner", txtInManner.Text)
        TPFormMain.SetCrText(crFormG, "txtExcludingHusbandDate", txtExcludingHusbandDate.Text)

        ' Only grid rows 0 to 2 reach the report, and any further nominee rows are left out. Name
        ' and address are joined with " , ", so an empty row prints as " , ".
        TPFormMain.SetCrText(crFormG, "txtNominee1", sprNominee_Sheet1.Cells(0, 0).Text & " , " & sprNominee_Sheet1.Cells(0, 1).Text)
        TPFormMain.SetCrText(crFormG, "txtRelationship1", sprNominee_Sheet1.Cells(0, 2).Text)
        TPFormMain.SetCrText(crFormG, "txtAgeOfNominee1", sprNominee_Sheet1.Cells(0, 3).Text)
        TPFormMain.SetCrText(crFormG, "txtProportion1", sprNominee_Sheet1.Cells(0, 4).Text)

        TPFormMain.SetCrText(crFormG, "txtNominee2", sprNominee_Sheet1.Cells(1, 0).Text & " , " & sprNominee_Sheet1.Cells(1, 1).Text)
        TPFormMain.SetCrText(crFormG, "txtRelationship2", sprNominee_Sheet1.Cells(1, 2).Text)
        TPFormMain.SetCrText(crFormG, "txtAgeOfNominee2", sprNominee_Sheet1.Cells(1, 3).Text)
        TPFormMain.SetCrText(crFormG, "txtProportion2", sprNominee_Sheet1.Cells(1, 4).Text)

        TPFormMain.SetCrText(crFormG, "txtNominee3", sprNominee_Sheet1.Cells(2, 0).Text & " , " & sprNominee_Sheet1.Cells(2, 1).Text)
        TPFormMain.SetCrText(crFormG, "txtRelationship3", sprNominee_Sheet1.Cells(2, 2).Text)
        TPFormMain.SetCrText(crFormG, "txtAgeOfNominee3", sprNominee_Sheet1.Cells(2, 3).Text)
        TPFormMain.SetCrText(crFormG, "txtProportion3", sprNominee_Sheet1.Cells(2, 4).Text)

        ' The full-name field gets the same combo text as txtEmployeeName; the report just places
        ' it in a second spot.
        TPFormMain.SetCrText(crFormG, "txtEmployeeNameFull", cboEmployeeName.Text)
        TPFormMain.SetCrText(crFormG, "txtSex", cboSex.Text)
        TPFormMain.SetCrText(crFormG, "txtReligen", cboReligen.Text)
        TPFormMain.SetCrText(crFormG, "txtMaritalStatus", cboMaritalStatus.Text)
        TPFormMain.SetCrText(crFormG, "txtDepartment", txtDepartment.Text)
        TPFormMain.SetCrText(crFormG, "txtPost", txtPostWithSerialNo.Text)
        TPFormMain.SetCrText(crFormG, "txtAppointmentDate", txtAppointmentDate.Text)

        TPFormMain.SetCrText(crFormG, "txtVillage", txtVillage.Text)
        TPFormMain.SetCrText(crFormG, "txtThana", txtThana.Text)
        TPFormMain.SetCrText(crFormG, "txtSubDivision", txtSubDivision.Text)
        TPFormMain.SetCrText(crFormG, "txtPostOffice", txtPostOffice.Text)
        TPFormMain.SetCrText(crFormG, "txtDistrict", txtDistrict.Text)
        TPFormMain.SetCrText(crFormG, "txtState", cboState.Text)
        TPFormMain.SetCrText(crFormG, "txtStamentPlace", txtStamentPlace.Text)
        TPFormMain.SetCrText(crFormG, "txtStatemetDate", txtStatemetDate.Text)
        TPFormMain.SetCrText(crFormG, "txtNameWitness1", txtWitness1Name.Text)
        TPFormMain.SetCrText(crFormG, "txtAddressWitness1", txtWitness1Address.Text)
        TPFormMain.SetCrText(crFormG, "txtNameWitness2", txtWitness2Name.Text)
        TPFormMain.SetCrText(crFormG, "txtAddressWitness2", txtWitness2Address.Text)
        TPFormMain.SetCrText(crFormG, "txtDeclarationPlace", txtDeclarationPlace.Text)
        TPFormMain.SetCrText(crFormG, "txtDeclarationDate", txtDeclarationDate.Text)
        TPFormMain.SetCrText(crFormG, "txtReferenceNo", txtReferenceNo.Text)
        TPFormMain.SetCrText(crFormG, "txtCertificateDate", txtCertificateDate.Text)
        TPFormMain.SetCrText(crFormG, "txtEmployerDesignation", txtEmployerDesignation.Text)
        ' The establishment name and the three address lines are sent a second time as separate
        ' fields, next to the joined address above.
        TPFormMain.SetCrText(crFormG, "txtNameofEstablishment", txtEstablishmentName.Text)
        TPFormMain.SetCrText(crFormG, "txtAddressofEstablishment", txtEstablishmentAddress.Text)
        TPFormMain.SetCrText(crFormG, "txtAddressofEstablishment1", txtEstablishmentAddress2.Text)
        TPFormMain.SetCrText(crFormG, "txtAddressofEstablishment2", txtEstablishmentAddress3.Text)
        TPFormMain.SetCrText(crFormG, "txtForm", txtForm.Text)
        TPFormMain.SetCrText(crFormG, "txtFiledDate", txtFiledDate.Text)
        TPFormMain.SetCrText(crFormG, "txtAckDate", txtAckDate.Text)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres each header label with x = form width / 2 − label width / 2; a form 800 wide with a
    ''' label 200 wide gives x = 300.
    ''' </summary>
    Private Sub frmFormG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label2.Location = New Point(Me.Width / 2 - Label2.Width / 2, 1)
        Label1.Location = New Point(Me.Width / 2 - Label1.Width / 2, 25)
        lblFiilFromSave.Location = New Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 41)
        ' Background images are borrowed from controls on frmAttaindenceRegForm's default
        ' instance, so every button matches that form's look.
        Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
        btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        Dim daEmployee As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        Dim dsEmployee As DataSet = New DataSet
        Dim dtEmployee As DataTable = New DataTable

        ' Column order matters: the selection handler reads the row by position, 1 to 12 for the
        ' details and 13 for EmployeeId. ISNULL keeps a missing middle or last name from making
        ' the whole name NULL: "A", NULL, "B" gives "A  B", with two spaces. Only the current
        ' deductor's employees are listed, sorted by first name.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," _
                + "NamePrefix,Sex,MaritalStatus,Department,Designation,JoinDate,Address1,Address2,Address3,City,District,State,EmployeeId " _
                + "From [EmployeeInfo]" _
                + " Where DeductorId=" + intDeductorId.ToString _
                + " Order By FirstName"

        Dim sqlDaEmployee As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sqlDaEmployee.Fill(dsEmployee, "EmpList")
        dtEmployee = dsEmployee.Tables(0)
        ' The combo is bound to the DataTable, so each item is a row view and can be read by
        ' column index later. Column 0 is the text the user sees.
        cboEmployeeName.DataSource = dtEmployee
        cboEmployeeName.DisplayMember = dtEmployee.Columns(0).ColumnName
        ' When the list has rows, the id of the selected employee goes into intEmployeeId at once.
        ' With no employees, intEmployeeId keeps whatever value it already had.
        If cboEmployeeName.SelectedIndex <> -1 Then
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(13)
        End If

        ' Establishment defaults come from the controls of frmOrganisationIndex's default
        ' instance. LoadFormG replaces them when a stored FormG row exists for the chosen
        ' employee.
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text
        txtEmployerDesignation.Text = frmOrganisationIndex.txtDesignation.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text + ", " + frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text + ", " + frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text + ", " + frmOrganisationIndex.cboState.Text

        ' Today's date in dd/MM/yyyy form is the default for the four signing dates; day 5 of
        ' month 3 shows as "05/03/" followed by the year.
        txtStatemetDate.Text = Format(Date.Today(), "dd/MM/yyyy")
        txtDeclarationDate.Text = Format(Date.Today(), "dd/MM/yyyy")
        txtCertificateDate.Text = Format(Date.Today(), "dd/MM/yyyy")
        txtAckDate.Text = Format(Date.Today(), "dd/MM/yyyy")

        'Loading Religen combo
        LoadReligenCombo("EmpReligen", "FormG", cboReligen)

    End Sub


    ''' <summary>
    ''' Fires on every text change, typing included, but only acts when the text matches a list
    ''' entry (SelectedIndex not −1). Order: clear the FormG-only fields, fill from the employee
    ''' row, load nominees, then LoadFormG, so stored FormG values override the employee master
    ''' values.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged

        If cboEmployeeName.SelectedIndex <> -1 Then
            ClearFields()
            ' IIf evaluates both branches, which is harmless here because reading a DBNull cell
            ' does not throw; the check only picks "" in its place.
            cboPrefix.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1))
            cboSex.Text = Trim(IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2)))
            ' The husband-exclusion date and its labels are hidden only for exactly "Male" after
            ' trimming; a blank or any other value leaves them visible.
            If cboSex.Text = "Male" Then
                Label18.Visible = False
                Label20.Visible = False
                txtExcludingHusbandDate.Visible = False
            Else
                Label18.Visible = True
                Label20.Visible = True
                txtExcludingHusbandDate.Visible = True
            End If
            Dim strEmpMaritalStatus As String = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3))
            ' The master stores marital status as "0" or "1", which match combo positions 0 and 1.
            ' Any other value, blank included, clears the selection.
            If strEmpMaritalStatus = "0" Then
                cboMaritalStatus.SelectedIndex = 0
            ElseIf strEmpMaritalStatus = "1" Then
                cboMaritalStatus.SelectedIndex = 1
            Else
                cboMaritalStatus.SelectedIndex = -1
            End If
            txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4))
            txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5))

            txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6))

            ' The employee's address columns are reused for the Form G address parts: Address1
            ' becomes village, Address2 thana, Address3 sub-division, City post office, then
            ' district and state.
            txtVillage.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7))
            txtThana.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8))
            txtSubDivision.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(9))
            txtPostOffice.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10))
            txtDistrict.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(11)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(11))
            cboState.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(12)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(12))

            ' intEmployeeId drives every later load, save and delete, so it must be set before the
            ' loads below.
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(13)
            LoadNomineeDetails(intEmployeeId, intDeductorId)

            ' Statement and declaration place both default to the employee's city (column 10), the
            ' same value used for the post office.
            txtStamentPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10))
            txtDeclarationPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(10))

            ' If a FormG row is stored, its values replace those just filled. If not, LoadFormG
            ' clears the FormG-only fields again and hides the "filled from save" label.
            LoadFormG(intEmployeeId, intDeductorId)


            cboEmployeeName.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Runs in the caller's transaction; an error goes back to the caller, which rolls back.
    ''' </summary>
    Private Sub SaveNomineeDetails(ByVal sqlTran As SqlClient.SqlTransaction)
        Dim intLoop As Integer
        Try

            Cursor = Cursors.WaitCursor

            ' Saving works by replacing everything: the employee's stored nominees are deleted and
            ' every grid row is inserted again. Both run in the caller's transaction, so a failed
            ' insert also restores the deleted rows.
            StrSql = "DELETE FROM dbo.[GratuityNomineeDetails] WHERE DeductorID=" + intDeductorId.ToString + " AND EmployeeID=" + intEmployeeId.ToString + ""
            Dim sqlCmdDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            ' ExecuteReader followed by Close runs the DELETE and releases the connection for the
            ' next command.
            sqlCmdDelete.ExecuteReader.Close()
            ' Loops over indices 0 to NonEmptyRowCount − 1; with three filled rows, rows 0, 1 and
            ' 2 are inserted. With none, the loop does not run and the employee ends up with no
            ' nominees.
            For intLoop = 0 To sprNominee_Sheet1.NonEmptyRowCount - 1
                ' GenerateNomineeID runs inside the same transaction before each insert and sets
                ' intNomineeId, which the INSERT text below reads.
                GenerateNomineeID(sqlTran)
                StrSql = "INSERT INTO dbo.[GratuityNomineeDetails] (NomineeName,NomineeAddress,NomineeRelationship,NomineeAge,NomineeGratuityProportion," _
                     + "DeductorID,EmployeeID,NomineeID) " _
                     + " VALUES (" _
                     + "@NomineeName, " _
                     + "@NomineeAddress, " _
                     + "@NomineeRelationship, " _
                     + "@NomineeAge, " _
                     + "@NomineeGratuityProportion, " _
                     + "'" + intDeductorId.ToString + "', " _
                     + "'" + intEmployeeId.ToString + "', " _
                     + "'" + intNomineeId.ToString + "')"

                Dim sqlCmdNominee As SqlClient.SqlCommand = New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
                ' Cell text goes in as string parameters, so SQL Server converts age and
                ' proportion to the column types; a value it cannot convert fails the whole save.
                sqlCmdNominee.Parameters.AddWithValue("@NomineeName", sprNominee_Sheet1.Cells(intLoop, 0).Text)
                sqlCmdNominee.Parameters.AddWithValue("@NomineeAddress", sprNominee_Sheet1.Cells(intLoop, 1).Text)
                sqlCmdNominee.Parameters.AddWithValue("@NomineeRelationship", sprNominee_Sheet1.Cells(intLoop, 2).Text)
                sqlCmdNominee.Parameters.AddWithValue("@NomineeAge", sprNominee_Sheet1.Cells(intLoop, 3).Text)
                sqlCmdNominee.Parameters.AddWithValue("@NomineeGratuityProportion", sprNominee_Sheet1.Cells(intLoop, 4).Text)
                sqlCmdNominee.ExecuteNonQuery()
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills the nominee grid from GratuityNomineeDetails for one employee, one grid row per stored
    ''' record in the order the query returns them.
    ''' </summary>
    Private Sub LoadNomineeDetails(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Dim intLoop As Integer

        Try

            StrSql = "SELECT * FROM  dbo.[GratuityNomineeDetails] WHERE DeductorID=" + intDedID.ToString + " AND EmployeeID=" + intEmpID.ToString + ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)

            ' The shared reader is closed first because the connection allows only one open
            ' reader, and the earlier one may still be open.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            ' The grid is blanked first, so nominees from the previously selected employee do not
            ' carry over.
            sprNominee_Sheet1.ClearRange(0, 0, sprNominee_Sheet1.RowCount, 5, True)
            ' With no stored nominees every grid cell is set to "" again, so the grid is empty for
            ' a new entry.
            If sqlReaderTPForms.HasRows = True Then

                intLoop = 0
                While sqlReaderTPForms.Read()

                    sprNominee_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(sqlReaderTPForms("NomineeName")), "", (sqlReaderTPForms("NomineeName")))
                    sprNominee_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(sqlReaderTPForms("NomineeAddress")), "", (sqlReaderTPForms("NomineeAddress")))
                    sprNominee_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(sqlReaderTPForms("NomineeRelationship")), "", (sqlReaderTPForms("NomineeRelationship")))
                    sprNominee_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(sqlReaderTPForms("NomineeAge")), "", (sqlReaderTPForms("NomineeAge")))
                    sprNominee_Sheet1.Cells(intLoop, 4).Text = IIf(IsDBNull(sqlReaderTPForms("NomineeGratuityProportion")), "", (sqlReaderTPForms("NomineeGratuityProportion")))
                    intLoop += 1
                End While
            Else
                For intLoop = 0 To sprNominee_Sheet1.RowCount - 1

                    sprNominee_Sheet1.Cells(intLoop, 0).Text = ""
                    sprNominee_Sheet1.Cells(intLoop, 1).Text = ""
                    sprNominee_Sheet1.Cells(intLoop, 2).Text = ""
                    sprNominee_Sheet1.Cells(intLoop, 3).Text = ""
                    sprNominee_Sheet1.Cells(intLoop, 4).Text = ""
                Next
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads the stored FormG row for the employee into the controls. When a row is found it shows
    ''' lblFiilFromSave; when none is found it hides the label and clears the FormG-only fields. The
    ''' religion list is reloaded first, so the stored religion is set on a fresh list.
    ''' </summary>
    Private Sub LoadFormG(ByVal intEmpID As Integer, ByVal intDedID As Integer)

        'Loading Religen combo
        LoadReligenCombo("EmpReligen", "FormG", cboReligen)

        Try

            StrSql = "SELECT * FROM  dbo.[FormG] WHERE DeductorID=" + intDedID.ToString + " AND EmployeeID=" + intEmpID.ToString + ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)

            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read()
                    ' Keeps the stored row's employee id in intFormGAssesseeNo for other code that
                    ' reads that shared variable.
                    intFormGAssesseeNo = CInt(sqlReaderTPForms("EmployeeID"))
                    txtWithEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms("WithEffectFromDate")), "", (sqlReaderTPForms("WithEffectFromDate")))
                    txtInManner.Text = IIf(IsDBNull(sqlReaderTPForms("WithEffectInManner")), "", (sqlReaderTPForms("WithEffectInManner")))
                    txtExcludingHusbandDate.Text = IIf(IsDBNull(sqlReaderTPForms("ExcludingHusbandDate")), "", (sqlReaderTPForms("ExcludingHusbandDate")))
                    cboReligen.Text = IIf(IsDBNull(sqlReaderTPForms("EmpReligen")), "", (sqlReaderTPForms("EmpReligen")))
                    txtVillage.Text = IIf(IsDBNull(sqlReaderTPForms("Village")), "", (sqlReaderTPForms("Village")))
                    txtThana.Text = IIf(IsDBNull(sqlReaderTPForms("Thana")), "", (sqlReaderTPForms("Thana")))
                    txtSubDivision.Text = IIf(IsDBNull(sqlReaderTPForms("SubDivision")), "", (sqlReaderTPForms("SubDivision")))
                    txtPostOffice.Text = IIf(IsDBNull(sqlReaderTPForms("PostOffice")), "", (sqlReaderTPForms("PostOffice")))
                    txtWitness1Name.Text = IIf(IsDBNull(sqlReaderTPForms("Witness1Name")), "", (sqlReaderTPForms("Witness1Name")))
                    txtWitness1Address.Text = IIf(IsDBNull(sqlReaderTPForms("Witness1Address")), "", (sqlReaderTPForms("Witness1Address")))

                    txtWitness2Name.Text = IIf(IsDBNull(sqlReaderTPForms("Witness2Name")), "", (sqlReaderTPForms("Witness2Name")))
                    txtWitness2Address.Text = IIf(IsDBNull(sqlReaderTPForms("Witness2Address")), "", (sqlReaderTPForms("Witness2Address")))

                    txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms("ReferenceNo")), "", (sqlReaderTPForms("ReferenceNo")))
                    cboPrefix.Text = IIf(IsDBNull(sqlReaderTPForms("Prefix")), "", (sqlReaderTPForms("Prefix")))
                    ' If the stored name differs from the combo's current text, this raises
                    ' TextChanged again, which reloads the employee row and this record.
                    cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeName")), "", (sqlReaderTPForms("EmployeeName")))
                    cboSex.Text = IIf(IsDBNull(sqlReaderTPForms("EmpSex")), "", (sqlReaderTPForms("EmpSex")))
                    ' The stored marital status is the combo's display text, not the "0"/"1" code
                    ' that the employee master uses.
                    cboMaritalStatus.Text = IIf(IsDBNull(sqlReaderTPForms("EmpMaritalStatus")), "", (sqlReaderTPForms("EmpMaritalStatus")))
                    txtForm.Text = IIf(IsDBNull(sqlReaderTPForms("NominationForm")), "", (sqlReaderTPForms("NominationForm")))

                    txtFiledDate.Text = IIf(IsDBNull(sqlReaderTPForms("ReceivedDate")), "", (sqlReaderTPForms("ReceivedDate")))
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", (sqlReaderTPForms("Department")))
                    txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms("PostWithSerialNo")), "", (sqlReaderTPForms("PostWithSerialNo")))
                    txtDistrict.Text = IIf(IsDBNull(sqlReaderTPForms("District")), "", (sqlReaderTPForms("District")))
                    cboState.Text = IIf(IsDBNull(sqlReaderTPForms("State")), "", (sqlReaderTPForms("State")))
                    txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms("AppointmentDate")), "", (sqlReaderTPForms("AppointmentDate")))

                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")), "", (sqlReaderTPForms("EstablishmentName")))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress1")), "", (sqlReaderTPForms("EstAddress1")))
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress2")), "", (sqlReaderTPForms("EstAddress2")))
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress3")), "", (sqlReaderTPForms("EstAddress3")))
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerDesignation")), "", (sqlReaderTPForms("EmployerDesignation")))

                    ' The label tells the user that the values on screen came from a saved record
                    ' and not only from the employee master.
                    lblFiilFromSave.Visible = True
                End While
            Else
                lblFiilFromSave.Visible = False
                ClearFields()
            End If
            ' Exit Sub inside Try still runs Finally, so the reader is closed and the cursor reset
            ' on every path.
            Exit Sub
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the employee's stored Form G within one transaction: delete the old FormG row,
    ''' insert the current field values, then replace the nominees. Both tables change together or
    ''' not at all.
    ''' </summary>
    Private Sub SaveFormG()
        Dim sqlTran As SqlClient.SqlTransaction = Nothing
        blnFormGSaved = False
        Try

            Cursor = Cursors.WaitCursor

            StrSql = "DELETE FROM dbo.[FormG] WHERE DeductorID=" + intDeductorId.ToString + " AND EmployeeID=" + intEmployeeId.ToString + ""
            ' Every command below must carry sqlTran, because the connection refuses commands that
            ' are not part of its open transaction.
            sqlTran = cnTpForms.BeginTransaction()
            Dim sqlCmdDelete As SqlClient.SqlCommand = New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlCmdDelete.ExecuteReader.Close()

            ' All text fields go in as parameters, while EmployeeID and DeductorID are added to
            ' the SQL as quoted number literals taken from the shared ids.
            StrSql = "INSERT INTO dbo.[FormG] (WithEffectFromDate,WithEffectInManner,ExcludingHusbandDate,EmpReligen," _
                        + "Village,Thana,SubDivision,PostOffice,Witness1Name,Witness1Address,Witness2Name,Witness2Address,ReferenceNo,NominationForm,ReceivedDate,Prefix,EmployeeName,EmpSex,EmpMaritalStatus," _
                        + "Department,PostWithSerialNo,District,State,AppointmentDate,EstablishmentName,EstAddress1,EstAddress2,EstAddress3,EmployerDesignation,EmployeeID,DeductorID) " _
                        + " VALUES (" _
                        + "@WithEffectFromDate, " _
                        + "@WithEffectInManner, " _
                        + "@ExcludingHusbandDate, " _
                        + "@EmpReligen, " _
                        + "@Village, " _
                        + "@Thana, " _
                        + "@SubDivision, " _
                        + "@PostOffice, " _
                        + "@Witness1Name, " _
                        + "@Witness1Address, " _
                        + "@Witness2Name, " _
                        + "@Witness2Address, " _
                        + "@ReferenceNo, " _
                        + "@NominationForm, " _
                        + "@ReceivedDate, " _
                        + "@Prefix, " _
                        + "@EmployeeName, " _
                        + "@EmpSex, " _
                        + "@EmpMaritalStatus, " _
                        + "@Department, " _
                        + "@PostWithSerialNo, " _
                        + "@District, " _
                        + "@State, " _
                        + "@AppointmentDate, " _
                        + "@EstablishmentName, " _
                        + "@EstAddress1, " _
                        + "@EstAddress2, " _
                        + "@EstAddress3, " _
                        + "@EmployerDesignation, " _
                        + "'" + intEmployeeId.ToString + "', " _
                        + "'" + intDeductorId.ToString + "')"

            Dim sqlCmdFormG As SqlClient.SqlCommand = New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            ' AddWithValue with control text sends each value as a string parameter; date columns
            ' are parsed by SQL Server from whatever the user typed.
            sqlCmdFormG.Parameters.AddWithValue("@WithEffectFromDate", txtWithEffectFrom.Text)
            sqlCmdFormG.Parameters.AddWithValue("@WithEffectInManner", txtInManner.Text)
            sqlCmdFormG.Parameters.AddWithValue("@ExcludingHusbandDate", txtExcludingHusbandDate.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EmpReligen", cboReligen.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Village", txtVillage.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Thana", txtThana.Text)
            sqlCmdFormG.Parameters.AddWithValue("@SubDivision", txtSubDivision.Text)
            sqlCmdFormG.Parameters.AddWithValue("@PostOffice", txtPostOffice.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Witness1Name", txtWitness1Name.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Witness1Address", txtWitness1Address.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Witness2Name", txtWitness2Name.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Witness2Address", txtWitness2Address.Text)
            sqlCmdFormG.Parameters.AddWithValue("@ReferenceNo", txtReferenceNo.Text)
            sqlCmdFormG.Parameters.AddWithValue("@NominationForm", txtForm.Text)
            sqlCmdFormG.Parameters.AddWithValue("@ReceivedDate", txtFiledDate.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Prefix", cboPrefix.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EmpSex", cboSex.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EmpMaritalStatus", cboMaritalStatus.Text)
            sqlCmdFormG.Parameters.AddWithValue("@Department", txtDepartment.Text)
            sqlCmdFormG.Parameters.AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
            sqlCmdFormG.Parameters.AddWithValue("@District", txtDistrict.Text)
            sqlCmdFormG.Parameters.AddWithValue("@State", cboState.Text)
            sqlCmdFormG.Parameters.AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
            sqlCmdFormG.Parameters.AddWithValue("@EmployerDesignation", txtEmployerDesignation.Text)
            sqlCmdFormG.ExecuteNonQuery()

            ' The nominees are written in the same transaction, so a nominee failure also undoes
            ' the FormG insert and delete.
            SaveNomineeDetails(sqlTran)
            sqlTran.Commit()
            ' Set only after the commit, so btnSave_Click reloads the record only when both tables
            ' really changed.
            blnFormGSaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
            Exit Sub
        Catch ex As Exception
            ' After a commit or rollback the transaction's Connection becomes Nothing, so this
            ' check skips a second rollback; if BeginTransaction itself failed, sqlTran is still
            ' Nothing.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The shared reader is closed on every path, even though this method never opens it.
            sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Clears only the fields that come from a stored FormG row. Employee-derived fields and the
    ''' nominee grid are left as they are, because the caller fills or keeps them.
    ''' </summary>
    Private Sub ClearFields()
        txtWithEffectFrom.Text = ""
        txtInManner.Text = ""
        txtExcludingHusbandDate.Text = ""
        cboReligen.Text = ""
        txtWitness1Name.Text = ""
        txtWitness1Address.Text = ""
        txtWitness2Name.Text = ""
        txtWitness2Address.Text = ""
        txtReferenceNo.Text = ""
        txtForm.Text = ""
        txtFiledDate.Text = ""
        cboEmployeeName.SelectedIndex = cboEmployeeName.SelectedIndex
    End Sub

    ''' <summary>
    ''' After a successful save the record is read back, so the fields show what was stored and the
    ''' "filled from save" label appears.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormG()
        If blnFormGSaved Then LoadFormG(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Builds a new FormG in the shared FormToPrint and points crFormG at that same object, so
    ''' PopulateFormG fills the report that frmPrint then shows. bytePrintForm is set to
    ''' Print_Forms.None before frmPrint opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Cursor = Cursors.WaitCursor

        FormToPrint = New FormG
        bytePrintForm = Print_Forms.None
        crFormG = Nothing
        crFormG = FormToPrint
        PopulateFormG()
        frmPrint.Show()

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the employee's FormG row and nominee rows in one transaction. On failure it rolls
    ''' back, shows the error and returns before any field is cleared.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim sqlTran As SqlClient.SqlTransaction = Nothing
        Try
            StrSql = "DELETE FROM dbo.[FormG] WHERE DeductorID=" + intDeductorId.ToString + "And EmployeeID=" + intEmployeeId.ToString + ""
            ' The shared reader must be closed before the transaction starts and before each
            ' command runs.
            sqlReaderTPForms.Close()
            sqlTran = cnTpForms.BeginTransaction()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)

            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            sqlReaderTPForms.Close()

            StrSql = "DELETE FROM dbo.[GratuityNomineeDetails] WHERE DeductorID=" + intDeductorId.ToString + "And EmployeeID=" + intEmployeeId.ToString + ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)

            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            sqlReaderTPForms.Close()
            sqlTran.Commit()
        Catch ex As Exception
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' ClearFields does not touch the nominee grid, so the deleted nominees stay on screen
        ' until another employee is picked.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        cboEmployeeName.Focus()
    End Sub

End Class
