' Fills in, saves, previews and prints a Form J record for one employee of the current deductor.
' On load it binds the deductor's employees from EmployeeInfo and fills the establishment fields
' from frmOrganisationIndex. Choosing an employee fills the service details, computes the period
' of service, then loads that employee's nominees and any saved FormJ row over the fields. Saving
' replaces the saved row and reloads it. Preview and print copy the current control texts into a
' FormJ report through PopulateFormJ. Shared globals such as StrSql, cnTpForms, sqlReaderTPForms,
' intEmployeeId and intDeductorId carry the SQL text, connection, reader and current keys between
' these methods.
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmFormJ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Report object that PopulateFormJ writes into. Preview and print replace it with a fresh
    ''' FormJ before each fill, so no text from an earlier fill stays on the report.
    ''' </summary>
    Dim crFormJ As FormJ
    ''' <summary>
    ''' Set only by SaveFormJ, and only after its transaction commits. btnSave_Click reads it to
    ''' decide whether to reload the saved row.
    ''' </summary>
    Dim blnFormJSaved As Boolean

    ''' <summary>
    ''' Runs InitializeComponent, then makes the default instance of frmTaxProMainForm the MDI
    ''' parent, so the form opens inside that window.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Opens a new preview window on each click. The report is filled from the current control
    ''' texts, so unsaved edits show in the preview.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim OBjfrmRepPreview As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        OBjfrmRepPreview.Text = "Form-J Preview - " & cboApplicantNominee.Text
        crFormJ = Nothing
        crFormJ = New FormJ
        PopulateFormJ()
        OBjfrmRepPreview.crsReportViewer.ReportSource = crFormJ
        OBjfrmRepPreview.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies control texts into report text objects by name through SetCrText, so crFormJ must
    ''' already hold a report instance. The employee name goes into two report fields, and some
    ''' report fields join several controls.
    ''' </summary>
    Private Sub PopulateFormJ()
        Call SetCrText(crFormJ, "txtEstablishmentName", txtEstablishmentName.Text)
        Call SetCrText(crFormJ, "txtEstablishmentAddress", txtEstablishmentAddress.Text)

        Call SetCrText(crFormJ, "txtEmployeeName", cboEmployeeName.Text)
        Call SetCrText(crFormJ, "txtEmployeeWorkingEstablishment", txtEmployeeWorkingEstablishment.Text)
        Call SetCrText(crFormJ, "txtEmplyeeDeathDate", txtEmplyeeDeathDate.Text)
        Call SetCrText(crFormJ, "txtServiceOn", txtServiceOn.Text)
        Call SetCrText(crFormJ, "txtRetirementDate", txtRetirementDate.Text)
        Call SetCrText(crFormJ, "txtTotalYears", txtTotalYears.Text)
        Call SetCrText(crFormJ, "txtWithEffectFrom", txtWithEffectFrom.Text)

        Call SetCrText(crFormJ, "txtApplicantName", cboApplicantNominee.Text)
        Call SetCrText(crFormJ, "txtApplicantAddress1", txtApplicantAddress.Text)
        Call SetCrText(crFormJ, "txtMaritalStatusOfApplicant", cboMaritalStatusOfApplicant.Text)

        Call SetCrText(crFormJ, "txtEmployeeNameFull", cboEmployeeName.Text)
        Call SetCrText(crFormJ, "txtMaritalStatusOfEmployee", cboMaritalStatusOfEmployee.Text)
        Call SetCrText(crFormJ, "txtRelationship", cboRelationship.Text)

        ' Builds the text from two controls. For example, years "5" and months "3" give "5 Years 3
        ' Months ", with its trailing space.
        Call SetCrText(crFormJ, "txtTotalPeriodOfService", cboYears.Text & " Years " & cboMonths.Text & " Months ")
        Call SetCrText(crFormJ, "txtAppointmentDate", txtAppointmentDate.Text)
        ' Joins the termination date text, " by " and the cause. An empty cause still leaves the
        ' trailing " by ".
        Call SetCrText(crFormJ, "txtdateAndCausesOfTermination", txtTerminationDate.Text & " by " & cboCausesOfTermination.Text)
        Call SetCrText(crFormJ, "txtDepartment", txtDepartment.Text)
        Call SetCrText(crFormJ, "txtPostWithSerialNO", txtPostWithSerialNO.Text)
        ' Adds the " /-" suffix, so "15000" prints as "15000 /-". The gratuity amount below is
        ' printed the same way.
        Call SetCrText(crFormJ, "txtTotalWages", txtTotalWages.Text & " /-")
        Call SetCrText(crFormJ, "txtDeathDateAndEvidence", txtEmplyeeDeathDate.Text & " , " & txtEvidence.Text)

        Call SetCrText(crFormJ, "txtReferenceNo", txtReferenceNo.Text)
        Call SetCrText(crFormJ, "txtTotalGratuityPayable", txtTotalGratuityPayable.Text & " /-")
        Call SetCrText(crFormJ, "txtShareOfGratuityClaimed", txtShareOfGratuityClaimed.Text)

        Call SetCrText(crFormJ, "txtPlace", txtPlace.Text)
        Call SetCrText(crFormJ, "txtDate", txtDate.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres each heading label by placing its left edge at half the form width less half the
    ''' label width. For example, a form 800 wide and a label 200 wide give x = 300.
    ''' </summary>
    Private Sub frmFormJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Location = New Point(CInt(Me.Width / 2 - Label2.Width / 2), 5)
        Label1.Location = New Point(CInt(Me.Width / 2 - Label1.Width / 2), 30)
        lblFiilFromSave.Location = New Point(CInt(Me.Width / 2 - lblFiilFromSave.Width / 2), 47)

        ' The theme borrows background images from controls on the default instance of
        ' frmAttaindenceRegForm, so that form's controls must have their images set.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        Dim adp As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable

        ' Column positions matter because rows are later read by index: 0 full name (a null middle
        ' or last name becomes empty), 1 marital status, 2 department, 3 designation, 4 join date,
        ' 5 leaving date, 6 EmployeeId, 7 city. Reordering the columns breaks those reads here and
        ' in cboEmployeeName_TextChanged.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),MaritalStatus,Department,Designation,JoinDate,LeavingDate,EmployeeId,City From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " Order By FirstName"
        adp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        adp.Fill(ds, "EmpList")
        dt = ds.Tables(0)

        cboEmployeeName.DataSource = dt
        cboEmployeeName.DisplayMember = dt.Columns(0).ColumnName

        ' Relies on data binding having selected the first row. With no employees SelectedIndex is
        ' -1, so no employee or nominee list is taken.
        If cboEmployeeName.SelectedIndex <> -1 Then
            ' Each bound item is a row of the table, and index 6 is EmployeeId. The value becomes
            ' the shared key used by LoadNomineeList, save and delete.
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)
            LoadNomineeList(intEmployeeId)
        End If

        ' Joins name parts with single spaces and address parts with ", ". Empty parts still leave
        ' their separators, so a blank line two gives "Line1, , Line3...".
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text & ", " & frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text & ", " & _
                                       frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text

        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Binds the nominees of one employee to cboApplicantNominee. Columns 0 name, 1 address, 2
    ''' relationship and 3 NomineeID are read by position in cboApplicantNominee_TextChanged.
    ''' </summary>
    Private Sub LoadNomineeList(ByVal intEmpID As Integer)
        Dim adp As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable

        StrSql = "Select NomineeName, NomineeAddress, NomineeRelationship, NomineeID From [GratuityNomineeDetails] Where DeductorID=" & intDeductorId.ToString & "And EmployeeID=" & intEmpID.ToString & ""
        adp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        adp.Fill(ds, "NomineeList")
        dt = ds.Tables(0)
        cboApplicantNominee.DataSource = dt
        cboApplicantNominee.DisplayMember = dt.Columns(0).ColumnName
    End Sub

    ''' <summary>
    ''' Loads the saved FormJ row for the employee and deductor over the form's fields and shows
    ''' lblFiilFromSave. With no saved row it hides the label and clears the application fields
    ''' instead.
    ''' </summary>
    Private Sub LoadFormJ(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM  dbo.[FormJ] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed before reuse, since SqlClient allows only one open
            ' reader per connection unless multiple active result sets are enabled.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows = True Then
                ' Every row read overwrites the same controls, so with several rows the last one
                ' wins. Saving keeps one row per employee.
                While sqlReaderTPForms.Read

                    intFormJAssesseeNo = sqlReaderTPForms("EmployeeID")
                    ' The applicant first: picking a listed nominee clears the application fields.
                    cboApplicantNominee.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantName")), "", sqlReaderTPForms("ApplicantName"))

                    cboMaritalStatusOfApplicant.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantMaritalStatus")), "", sqlReaderTPForms("ApplicantMaritalStatus"))
                    txtTotalWages.Text = IIf(IsDBNull(sqlReaderTPForms("TotalWages")), "", sqlReaderTPForms("TotalWages"))
                    txtTotalGratuityPayable.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityPayableToEmployee")), "", sqlReaderTPForms("GratuityPayableToEmployee"))
                    cboCausesOfTermination.Text = IIf(IsDBNull(sqlReaderTPForms("CausesOfTermination")), "", sqlReaderTPForms("CausesOfTermination"))
                    txtEmplyeeDeathDate.Text = IIf(IsDBNull(sqlReaderTPForms("DateOfDeathOfEmployee")), "", sqlReaderTPForms("DateOfDeathOfEmployee"))
                    txtEvidence.Text = IIf(IsDBNull(sqlReaderTPForms("EvidenceOfDeath")), "", sqlReaderTPForms("EvidenceOfDeath"))
                    txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms("ReferenceNo")), "", sqlReaderTPForms("ReferenceNo"))
                    txtServiceOn.Text = IIf(IsDBNull(sqlReaderTPForms("SuperannuationOn")), "", sqlReaderTPForms("SuperannuationOn"))
                    txtRetirementDate.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityPayableDate")), "", sqlReaderTPForms("GratuityPayableDate"))
                    txtWithEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms("WithEffectFrom")), "", sqlReaderTPForms("WithEffectFrom"))
                    txtShareOfGratuityClaimed.Text = IIf(IsDBNull(sqlReaderTPForms("ShareOfGratuityClaim")), "", sqlReaderTPForms("ShareOfGratuityClaim"))

                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")), "", sqlReaderTPForms("EstablishmentName"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress")), "", sqlReaderTPForms("EstAddress"))

                    cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeName")), "", sqlReaderTPForms("EmployeeName"))
                    cboMaritalStatusOfEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("EmpMaritalStatus")), "", sqlReaderTPForms("EmpMaritalStatus"))
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms("EmpDepartment")), "", sqlReaderTPForms("EmpDepartment"))
                    txtPostWithSerialNO.Text = IIf(IsDBNull(sqlReaderTPForms("PostWithSerialNo")), "", sqlReaderTPForms("PostWithSerialNo"))
                    txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms("AppointmentDate")), "", sqlReaderTPForms("AppointmentDate"))
                    ' Setting the death and retirement dates above already copied each of them
                    ' into the termination date through their TextChanged handlers. This line runs
                    ' after them, so the saved termination date is what remains.
                    txtTerminationDate.Text = IIf(IsDBNull(sqlReaderTPForms("TerminationDate")), "", sqlReaderTPForms("TerminationDate"))
                    cboYears.Text = IIf(IsDBNull(sqlReaderTPForms("TotalYearsofService")), "", sqlReaderTPForms("TotalYearsofService"))
                    cboMonths.Text = IIf(IsDBNull(sqlReaderTPForms("TotalMonthOfService")), "", sqlReaderTPForms("TotalMonthOfService"))

                    txtApplicantAddress.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress")), "", sqlReaderTPForms("ApplicantAddress"))
                    cboRelationship.Text = IIf(IsDBNull(sqlReaderTPForms("Relationship")), "", sqlReaderTPForms("Relationship"))
                    txtEmployeeWorkingEstablishment.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeOf")), "", sqlReaderTPForms("EmployeeOf"))
                    lblFiilFromSave.Visible = True
                End While
            Else
                ' Nothing is saved for this employee, so the application fields are cleared while
                ' the employee and establishment details stay.
                lblFiilFromSave.Visible = False
                ClearFields()
            End If

        Catch ex As System.Exception
        Finally
            ' Closes the shared reader on every path, so the next user of sqlReaderTPForms finds
            ' it closed.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each text change, whether from typing or from a selection. Only a selected row
    ''' (SelectedIndex not -1) fills the fields.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        ' Clearing a non-empty death or retirement date also blanks the termination date through
        ' those fields' handlers. The termination date is therefore set again from the employee
        ' row below, after this call.
        ClearFields()
        If cboEmployeeName.SelectedIndex <> -1 Then
            ' Maps the stored marital status code onto the combo. For example, "0" selects item 0
            ' and "1" selects item 1, while a null becomes "" and falls to Case Else, which leaves
            ' nothing selected.
            Select Case CStr(IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1)))
                Case "0"
                    cboMaritalStatusOfEmployee.SelectedIndex = 0
                Case "1"
                    cboMaritalStatusOfEmployee.SelectedIndex = 1
                Case Else
                    cboMaritalStatusOfEmployee.SelectedIndex = -1
            End Select

            txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2))
            txtPostWithSerialNO.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3))

            txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4))
            txtTerminationDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5))
            txtPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(7)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(7))

            ' TotalPeriodOfService sets the shared Years and Months values from the two date
            ' texts, and the lines below read them straight away.
            TotalPeriodOfService(txtAppointmentDate.Text, txtTerminationDate.Text)

            txtTotalYears.Text = Years.ToString & " Years," & Months.ToString & " Month"
            cboYears.Text = Years.ToString
            cboMonths.Text = Months.ToString

            ' The key is taken from column 6 again, so later saves and deletes act on the employee
            ' now shown.
            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)

            ' Nominee fields are blanked so a nominee of the previous employee is not carried
            ' over. The nominee list and then the saved form are loaded for the new employee, so
            ' that binding the list (which picks its first nominee) does not clear the saved row.
            cboApplicantNominee.Text = ""
            txtApplicantAddress.Text = ""
            cboRelationship.Text = ""
            LoadNomineeList(intEmployeeId)
            LoadFormJ(intEmployeeId, intDeductorId)
            txtEstablishmentName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Blanks only the application-specific fields. Employee, establishment, applicant name,
    ''' address and relationship are left as they are.
    ''' </summary>
    Private Sub ClearFields()
        cboMaritalStatusOfApplicant.Text = ""
        txtTotalWages.Text = ""
        txtTotalGratuityPayable.Text = ""
        cboCausesOfTermination.Text = ""
        txtEmplyeeDeathDate.Text = ""
        txtEvidence.Text = ""
        txtReferenceNo.Text = ""
        txtServiceOn.Text = ""
        txtRetirementDate.Text = ""
        txtWithEffectFrom.Text = ""
        txtShareOfGratuityClaimed.Text = ""
        cboPaymentMadeIn.Text = ""
    End Sub

    ''' <summary>
    ''' Acts only when a listed nominee is selected. It clears the application fields and the
    ''' applicant's marital status, then takes address, relationship and NomineeID from the nominee
    ''' row by column position.
    ''' </summary>
    Private Sub cboApplicantNominee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicantNominee.TextChanged
        If cboApplicantNominee.SelectedIndex <> -1 Then
            ClearFields()
            cboMaritalStatusOfApplicant.Text = ""
            txtApplicantAddress.Text = IIf(IsDBNull(cboApplicantNominee.Items(cboApplicantNominee.SelectedIndex)(1)), "", cboApplicantNominee.Items(cboApplicantNominee.SelectedIndex)(1))
            cboRelationship.Text = IIf(IsDBNull(cboApplicantNominee.Items(cboApplicantNominee.SelectedIndex)(2)), "", cboApplicantNominee.Items(cboApplicantNominee.SelectedIndex)(2))
            ' A null NomineeID yields "" here, which is then assigned to intNomineeId.
            intNomineeId = IIf(IsDBNull(cboApplicantNominee.Items(cboApplicantNominee.SelectedIndex)(3)), "", cboApplicantNominee.Items(cboApplicantNominee.SelectedIndex)(3))
        End If
    End Sub

    ''' <summary>
    ''' The row is reloaded only after a committed save, so the form shows what was stored and
    ''' lblFiilFromSave becomes visible.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormJ()
        If blnFormJSaved Then LoadFormJ(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Writes the current field texts as the single FormJ row for intEmployeeId and intDeductorId.
    ''' blnFormJSaved reports success, and any exception rolls back and is shown in a message box.
    ''' </summary>
    Private Sub SaveFormJ()
        Dim sqlTran As SqlClient.SqlTransaction = Nothing
        blnFormJSaved = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Saving is delete-then-insert keyed on DeductorID and EmployeeID, so one FormJ row is
            ' kept per employee. Both run in one transaction, so an insert that throws leaves the
            ' saved row as it was.
            StrSql = "DELETE FROM dbo.[FormJ] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
            ' Once the transaction has begun, every command on cnTpForms must be given sqlTran,
            ' which is why both commands below receive it.
            sqlTran = cnTpForms.BeginTransaction()
            Dim cmdDelete As New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            ' Runs the delete through a reader and closes it at once; the DELETE returns no rows
            ' to read.
            cmdDelete.ExecuteReader.Close()

            StrSql = "INSERT INTO dbo.[FormJ] (ApplicantMaritalStatus,TotalWages,GratuityPayableToEmployee,CausesOfTermination,DateOfDeathOfEmployee" &
                    ",EvidenceOfDeath,ReferenceNo,SuperannuationOn,GratuityPayableDate,WithEffectFrom,ShareOfGratuityClaim" &
                    ",EstablishmentName,EstAddress" &
                    ",EmployeeName,EmpMaritalStatus,EmpDepartment,PostWithSerialNo,AppointmentDate,TerminationDate,TotalYearsofService" &
                    ",TotalMonthOfService,ApplicantName,ApplicantAddress,Relationship,EmployeeOf,EmployeeID,DeductorID)  VALUES (" &
                    "@ApplicantMaritalStatus, @TotalWages, @GratuityPayableToEmployee, " &
                    "@CausesOfTermination, @DateOfDeathOfEmployee, @EvidenceOfDeath, @ReferenceNo, " &
                    "@SuperannuationOn, @GratuityPayableDate, @WithEffectFrom, @ShareOfGratuityClaim, " &
                    "@EstablishmentName, @EstAddress, " &
                    "@EmployeeName, @EmpMaritalStatus, @EmpDepartment, " &
                    "@PostWithSerialNo, @AppointmentDate, @TerminationDate, " &
                    "@TotalYearsofService, @TotalMonthOfService, @ApplicantName, " &
                    "@ApplicantAddress, @Relationship, @EmployeeOf, @EmployeeID, @DeductorID)"

            Dim cmdInsert As New SqlClient.SqlCommand(StrSql, cnTpForms, sqlTran)
            ' Every value is passed as the control's text, and the two IDs are passed as strings,
            ' so the table receives text even for dates and amounts.
            cmdInsert.Parameters.AddWithValue("@ApplicantMaritalStatus", cboMaritalStatusOfApplicant.Text)
            cmdInsert.Parameters.AddWithValue("@TotalWages", txtTotalWages.Text)
            cmdInsert.Parameters.AddWithValue("@GratuityPayableToEmployee", txtTotalGratuityPayable.Text)
            cmdInsert.Parameters.AddWithValue("@CausesOfTermination", cboCausesOfTermination.Text)
            cmdInsert.Parameters.AddWithValue("@DateOfDeathOfEmployee", txtEmplyeeDeathDate.Text)
            cmdInsert.Parameters.AddWithValue("@EvidenceOfDeath", txtEvidence.Text)
            cmdInsert.Parameters.AddWithValue("@ReferenceNo", txtReferenceNo.Text)
            cmdInsert.Parameters.AddWithValue("@SuperannuationOn", txtServiceOn.Text)
            cmdInsert.Parameters.AddWithValue("@GratuityPayableDate", txtRetirementDate.Text)
            cmdInsert.Parameters.AddWithValue("@WithEffectFrom", txtWithEffectFrom.Text)
            cmdInsert.Parameters.AddWithValue("@ShareOfGratuityClaim", txtShareOfGratuityClaimed.Text)
            cmdInsert.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
            cmdInsert.Parameters.AddWithValue("@EstAddress", txtEstablishmentAddress.Text)
            cmdInsert.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            cmdInsert.Parameters.AddWithValue("@EmpMaritalStatus", cboMaritalStatusOfEmployee.Text)
            cmdInsert.Parameters.AddWithValue("@EmpDepartment", txtDepartment.Text)
            cmdInsert.Parameters.AddWithValue("@PostWithSerialNo", txtPostWithSerialNO.Text)
            cmdInsert.Parameters.AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
            cmdInsert.Parameters.AddWithValue("@TerminationDate", txtTerminationDate.Text)
            cmdInsert.Parameters.AddWithValue("@TotalYearsofService", cboYears.Text)
            cmdInsert.Parameters.AddWithValue("@TotalMonthOfService", cboMonths.Text)
            cmdInsert.Parameters.AddWithValue("@ApplicantName", cboApplicantNominee.Text)
            cmdInsert.Parameters.AddWithValue("@ApplicantAddress", txtApplicantAddress.Text)
            cmdInsert.Parameters.AddWithValue("@Relationship", cboRelationship.Text)
            cmdInsert.Parameters.AddWithValue("@EmployeeOf", txtEmployeeWorkingEstablishment.Text)
            cmdInsert.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            cmdInsert.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            ' If this insert throws, the earlier delete is still uncommitted and is rolled back in
            ' the Catch, so the old row remains.
            cmdInsert.ExecuteNonQuery()
            sqlTran.Commit()
            blnFormJSaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Rollback runs only while the transaction is still attached to a connection. After a
            ' commit, Connection is Nothing, so a failure after the commit does not try a second
            ' completion.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            ' Closes the shared reader on every path, keeping the rule that other methods find it
            ' closed.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' crFormJ is pointed at the same new report as the shared FormToPrint, so PopulateFormJ fills
    ''' the object that frmPrint prints. bytePrintForm is set to Print_Forms.None before frmPrint is
    ''' shown.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormJ
        bytePrintForm = Print_Forms.None
        crFormJ = Nothing
        crFormJ = FormToPrint
        PopulateFormJ()
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the saved row for the current employee and deductor without a transaction or a
    ''' prompt. Only the application fields are cleared afterward; the employee details stay on
    ''' screen.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM dbo.[FormJ] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        txtEstablishmentName.Focus()
    End Sub


    ''' <summary>
    ''' Recomputes the period of service whenever the termination date changes, including when the
    ''' death or retirement date handlers copy a value into it. Both date texts go to
    ''' TotalPeriodOfService as typed.
    ''' </summary>
    Private Sub txtTerminationDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminationDate.TextChanged

        TotalPeriodOfService(txtAppointmentDate.Text, txtTerminationDate.Text)

        txtTotalYears.Text = Years.ToString & " Years," & Months.ToString & " Month"
        cboYears.Text = Years.ToString
        cboMonths.Text = Months.ToString
    End Sub

    ''' <summary>
    ''' Copies the death date into the termination date, which in turn recomputes the service
    ''' period. Whichever of death date or retirement date changed last decides the termination
    ''' date.
    ''' </summary>
    Private Sub txtEmplyeeDeathDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmplyeeDeathDate.TextChanged
        txtTerminationDate.Text = txtEmplyeeDeathDate.Text
    End Sub

    ''' <summary>
    ''' Copies the retirement date into the termination date, in the same way as the death date
    ''' handler.
    ''' </summary>
    Private Sub txtRetirementDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetirementDate.TextChanged
        txtTerminationDate.Text = txtRetirementDate.Text
    End Sub
End Class
