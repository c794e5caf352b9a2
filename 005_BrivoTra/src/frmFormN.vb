' Lets a user fill in, save, reload, delete, preview and print one Form-N gratuity claim per
' deductor and employee, kept as a row in the FormN table reached through the shared cnTpForms
' connection. Picking the applicant type in cboApplicant decides which list fills
' cboApplicantName, and picking names pulls employee details and any saved claim into the
' controls. SaveFormN replaces the stored row, LoadFormN copies a stored row back, and
' PopulateFormN pushes the control values into a FormN report for preview or print. Shared names
' such as StrSql, intDeductorId, intEmployeeId, sqlReaderTPForms, Years and Months carry state
' between these methods.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class frmFormN
    ''' <summary>
    ''' Report object that PopulateFormN writes into; preview and print point it at a new FormN
    ''' first, so values from an earlier run never carry over.
    ''' </summary>
    Private crFormN As FormN
    ''' <summary>
    ''' Set by SaveFormN and read by btnSave_Click, so the form reloads only when the save
    ''' committed.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm  ''Assign Parent Form
    End Sub

    ''' <summary>
    ''' Builds a fresh report, fills it from the controls and shows it in a new preview window
    ''' titled with the applicant name.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmPreview As New frmRepPreview
        Cursor = Cursors.WaitCursor
        frmPreview.Text = "Form-N Preview - " & cboApplicantName.Text
        crFormN = Nothing
        crFormN = New FormN
        ' Must run after crFormN is assigned, because PopulateFormN writes only into crFormN.
        PopulateFormN()
        frmPreview.crsReportViewer.ReportSource = crFormN
        frmPreview.Show()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the current control values into the report's named text objects through SetCrText,
    ''' joining several controls into one field where the report has a single box.
    ''' </summary>
    Private Sub PopulateFormN()

        SetCrText(crFormN, "txtApplication", txtApplication.Text)
        SetCrText(crFormN, "txtApplicationDate", txtApplicationDate.Text)
        ' Index 0 leaves both relation lines blank, index 1 puts the employee name after "nominee
        ' of", and any other index puts it after "legal heir of".
        If cboApplicant.SelectedIndex = 0 Then
            SetCrText(crFormN, "txtNomineeOf", "")
            SetCrText(crFormN, "txtLegalHeirOf", "")
        ElseIf cboApplicant.SelectedIndex = 1 Then
            SetCrText(crFormN, "txtNomineeOf", cboEmployeeName.Text)
            SetCrText(crFormN, "txtLegalHeirOf", "")
        Else
            SetCrText(crFormN, "txtNomineeOf", "")
            SetCrText(crFormN, "txtLegalHeirOf", cboEmployeeName.Text)
        End If
        SetCrText(crFormN, "txtApplicantName", cboApplicantName.Text)
        SetCrText(crFormN, "txtApplicantAddress", txtApplicantAddress.Text)
        SetCrText(crFormN, "txtEmployerName", txtEmployerName.Text)
        ' The three establishment lines are joined with ", ", so an empty middle line gives "A, ,
        ' C".
        SetCrText(crFormN, "txtEmployerAddress", txtEstablishmentAddress.Text & ", " & txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)
        SetCrText(crFormN, "txtSuperannuationOn", txtSuperannuationOn.Text)
        SetCrText(crFormN, "txtResignation", txtResignation.Text)
        SetCrText(crFormN, "txtResignationOn", txtResignationOn.Text)
        SetCrText(crFormN, "txtServiceCompletionYears", txtServiceCompletionYears.Text)
        SetCrText(crFormN, "txtContineousService", txtContineousService.Text)
        SetCrText(crFormN, "txtWithEffectFrom", txtWithEffectFrom.Text)
        SetCrText(crFormN, "txtEmployeeOn", txtEmployeeOn.Text)
        SetCrText(crFormN, "txtDateOfSubmitionOfApplication", txtDateOfSubmitionOfApplication.Text)
        SetCrText(crFormN, "txtNoticeDate1", txtNoticeDate1.Text)
        SetCrText(crFormN, "txtUnderClause1", txtUnderClause1.Text)
        SetCrText(crFormN, "txtRule1", txtRule1.Text)
        SetCrText(crFormN, "txtNoticeDate2", txtNoticeDate2.Text)
        SetCrText(crFormN, "txtUnderClause2", txtUnderClause2.Text)
        SetCrText(crFormN, "txtRule2", txtRule2.Text)

        SetCrText(crFormN, "txtNameofApplicant", cboApplicantName.Text)
        SetCrText(crFormN, "txtAddressOfApplicant1", txtApplicantAddress.Text)
        SetCrText(crFormN, "txtAddressOfApplicant2", txtApplicantAddress2.Text)
        SetCrText(crFormN, "txtBasisOfClaim", cboBasisOfClaim.Text)
        SetCrText(crFormN, "txtNameOfEmployee", cboEmployeeName.Text)
        SetCrText(crFormN, "txtAddressOfEmployee", txtAddressOfEmployee.Text)
        SetCrText(crFormN, "txtEmployeeMaritalStatus", cboEmployeeMaritalStatus.Text)
        SetCrText(crFormN, "txtNameofEmployer", txtEmployerName.Text)
        SetCrText(crFormN, "txtAddressOfEmployer", txtEstablishmentAddress.Text)
        SetCrText(crFormN, "txtAddressOfEmployer", txtEstablishmentAddress.Text & ", " & txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)
        SetCrText(crFormN, "txtDepartment", txtDepartment.Text)
        SetCrText(crFormN, "txtPostWithSerialNo", txtPostWithSerialNo.Text)
        SetCrText(crFormN, "txtAppointmentDate", txtAppointmentDate.Text)
        SetCrText(crFormN, "txtDateAndCausesOfTermination", txtDateOfTermination.Text & ", " & cboCausesOfTermination.Text)
        ' The report's total service period reuses the years-and-months text computed into
        ' txtServiceCompletionYears.
        SetCrText(crFormN, "txtTotalPeriodOfService", txtServiceCompletionYears.Text)
        ' Amount fields get " /-" appended, so "5000" prints as "5000 /-".
        SetCrText(crFormN, "txtWages", txtWages.Text & " /-")
        SetCrText(crFormN, "txtDeathDateAndCause", txtDeathDate.Text & ", " & txtCausesOfDeath.Text)
        SetCrText(crFormN, "txtDeathWitness", txtDeathWitness.Text)
        SetCrText(crFormN, "txtRecordingNoAndDateOfNominee", txtReferenceNo.Text & ", " & txtdateOfRecordingNomination.Text)
        SetCrText(crFormN, "txtWitnessForHavingLegalHeir", txtWitnessForHavingLegalHeir.Text)
        SetCrText(crFormN, "txtTotalGratuityPayable", txtTotalGratuityPayable.Text & " /-")
        SetCrText(crFormN, "txtPercentageOfGratuityPayableToNominee", txtPercentageOfGratuityPayableToNominee.Text)
        SetCrText(crFormN, "txtAmountOfGratuityClaimed", txtAmountOfGratuityClaimed.Text & " /-")
        ' Both signing dates are today's date in day/month/four-digit-year form, not a stored
        ' value, so a reprint carries the day it is printed.
        SetCrText(crFormN, "txtDate", Format(DateTime.Today, "dd/MM/yyyy"))
        ' The place is read from the city box of the frmOrganisationIndex default instance, so it
        ' reflects whatever that form currently shows.
        SetCrText(crFormN, "txtAnnexurePlace", frmOrganisationIndex.cboCity.Text)
        SetCrText(crFormN, "txtAnnexureDate", Format(DateTime.Today, "dd/MM/yyyy"))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centers each heading label horizontally: with a form 800 wide and a label 200 wide, x =
        ' 400 - 100 = 300.
        Label2.Location = New Point((Me.Width / 2) - (Label2.Width / 2), 0)
        Label1.Location = New Point((Me.Width / 2) - (Label1.Width / 2), 24)
        ' With the color theme on, the panel and buttons borrow background images from
        ' frmAttaindenceRegForm's controls.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' Employer name and three address lines come from the frmOrganisationIndex default
        ' instance, each line joining two of its boxes with ", ".
        txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        txtApplicationDate.Text = Format(DateTime.Today, "dd/MM/yyyy")

        ' Selecting the first applicant type changes the combo's text, raising
        ' cboApplicant_TextChanged, which loads the employee lists; this runs last so the employer
        ' fields are set first.
        cboApplicant.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Rebinds the name lists to match the applicant type; index -1 means nothing is selected and
    ''' is ignored.
    ''' </summary>
    Private Sub cboApplicant_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicant.TextChanged
        If cboApplicant.SelectedIndex = -1 Then Exit Sub
        If cboApplicant.SelectedIndex = 0 Then
            LoadEmployeeList(cboApplicantName)
            LoadEmployeeList(cboEmployeeName)
        ElseIf cboApplicant.SelectedIndex = 1 Then
            ' For index 1 the applicant fields are cleared before the nominee list is bound, so
            ' stale employee data does not stay in them.
            cboApplicantName.Text = ""
            txtApplicantAddress.Text = ""
            txtApplicantAddress2.Text = ""
            ' The nominee query filters on the current intEmployeeId, so the list shows nominees
            ' of whichever employee was selected last.
            LoadNomineeList(cboApplicantName)
            LoadEmployeeList(cboEmployeeName)
        Else
            cboApplicantName.Text = ""
            txtApplicantAddress.Text = ""
            txtApplicantAddress2.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Binds every employee of the current deductor to the given combo, ordered by first name, and
    ''' takes the selected row's EmployeeId into intEmployeeId.
    ''' </summary>
    Private Sub LoadEmployeeList(ByRef cbo As ComboBox)
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlDst As New DataSet
        Dim sqlDtb As New DataTable

        ' Column positions are relied on by index elsewhere: 0 full name, 1 and 2 address lines, 3
        ' marital status, 4 department, 5 designation, 6 join date, 7 leaving date, 8 EmployeeId.
        ' Isnull keeps a missing middle or last name from blanking the whole name, but in SQL
        ' Server an address column is NULL if either joined part is NULL, which the handlers turn
        ' into "".
        StrSql = "SELECT FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),Address1+' '+Address2,Address3+' '+City,MaritalStatus,Department,Designation,JoinDate,LeavingDate,EmployeeId,City FROM [EmployeeInfo] WHERE DeductorId=" & intDeductorId.ToString & " ORDER BY FirstName"
        sqlAdp = New SqlDataAdapter(StrSql, cnTpForms)
        sqlAdp.Fill(sqlDst, "EmpList")
        sqlDtb = sqlDst.Tables(0)
        ' Binding a non-empty table selects its first row, so SelectedIndex is usually 0 here and
        ' -1 only for an empty list.
        cbo.DataSource = sqlDtb
        cbo.DisplayMember = sqlDtb.Columns(0).ColumnName
        If cbo.SelectedIndex = -1 Then Exit Sub
        intEmployeeId = cbo.Items(cbo.SelectedIndex).Item(8)
    End Sub
    ''' <summary>
    ''' Binds the nominees recorded for the current deductor and intEmployeeId, so intEmployeeId
    ''' must be set before this runs, as cboEmployeeName_TextChanged does.
    ''' </summary>
    Private Sub LoadNomineeList(ByRef cbo As ComboBox)
        Dim sqlAdp As New SqlDataAdapter
        Dim sqlDst As New DataSet
        Dim sqlDtb As New DataTable

        StrSql = "SELECT NomineeName,NomineeAddress,EmployeeID From [GratuityNomineeDetails] Where DeductorId=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString
        sqlAdp = New SqlDataAdapter(StrSql, cnTpForms)
        sqlAdp.Fill(sqlDst, "NomineeList")
        sqlDtb = sqlDst.Tables(0)
        cbo.DataSource = sqlDtb
        cbo.DisplayMember = sqlDtb.Columns(0).ColumnName
        ' Both callers pass cboApplicantName, so this check covers the bound list; with no
        ' nominees the applicant fields are emptied and intEmployeeId is left as it was.
        If cboApplicantName.SelectedIndex = -1 Then
            cboApplicantName.Text = ""
            txtApplicantAddress.Text = ""
            txtApplicantAddress2.Text = ""
            Exit Sub
        End If
        ' Column 2 is the EmployeeID the query filtered on, so this assigns the value
        ' intEmployeeId already holds.
        intEmployeeId = cbo.Items(cbo.SelectedIndex).Item(2)
    End Sub
    ''' <summary>
    ''' Reacts only when a list item is picked; typed text that matches no item leaves SelectedIndex
    ''' at -1 and is ignored.
    ''' </summary>
    Private Sub cboApplicantName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicantName.TextChanged
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        ' Clears the claim fields first so a saved form of the previous person cannot stay on
        ' screen if the new one has none.
        ClearFields()
        If cboApplicant.SelectedIndex = 0 Then
            txtApplicantAddress.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(1)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(1))
            txtApplicantAddress2.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(2)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(2))
            ' The picked employee is set before his saved form is loaded (column 8 is EmployeeId).
            intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(8)
            ' Copying the applicant name into cboEmployeeName mirrors an employee applicant into
            ' the annexure. When the text matches a list item, that combo's handler fills the
            ' employee fields and clears the claim fields, so this comes before the load.
            cboEmployeeName.Text = cboApplicantName.Text
            LoadFormN(intEmployeeId, intDeductorId)
            txtApplication.Focus()
        ElseIf cboApplicant.SelectedIndex = 1 Then
            ' Nominee rows carry one address column, so the second applicant address line is
            ' blanked.
            txtApplicantAddress.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(1)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex).Item(1))
            txtApplicantAddress2.Text = ""
            ' Uses the intEmployeeId set by the employee selection, since a nominee row belongs to
            ' that employee.
            LoadFormN(intEmployeeId, intDeductorId)
            txtApplication.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills the employee section from the picked row by column position and recomputes the service
    ''' period.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub
        ClearFields()

        ' Set before the nominee list is rebound, because LoadNomineeList filters on
        ' intEmployeeId.
        intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(8)
        If cboApplicant.SelectedIndex = 1 Then LoadNomineeList(cboApplicantName)

        txtAddressOfEmployee.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(1))
        txtEmployeeAddress2.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(2))

        ' Stored status "0" selects the first entry and "1" the second; anything else, including
        ' NULL mapped to "", leaves no selection.
        Dim strtMaritalStatus As String = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(3))
        If strtMaritalStatus = "0" Then
            cboEmployeeMaritalStatus.SelectedIndex = 0
        ElseIf strtMaritalStatus = "1" Then
            cboEmployeeMaritalStatus.SelectedIndex = 1
        Else
            cboEmployeeMaritalStatus.SelectedIndex = -1
        End If
        txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(4))
        txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(5))
        txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(6))
        ' Assigning the termination date also raises txtDateOfTermination_TextChanged, which
        ' already computes the period with both dates in place.
        txtDateOfTermination.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex).Item(7))

        ' TotalPeriodOfService leaves its result in the shared Years and Months values; for 12 and
        ' 4 the box reads "12 Years, 4 Months".
        TotalPeriodOfService(txtAppointmentDate.Text, txtDateOfTermination.Text)
        txtServiceCompletionYears.Text = Years.ToString & " Years, " & Months.ToString & " Months"


    End Sub

    ''' <summary>
    ''' After a successful save the row is read back so the screen shows what was stored and the
    ''' saved-data label appears.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormN()
        If Not blnSaveFailed Then LoadFormN(intEmployeeId, intDeductorId)
    End Sub
    ''' <summary>
    ''' Replaces the stored form of the current deductor and employee by deleting any row and
    ''' inserting the control values, both inside one transaction so a failed insert rolls back the
    ''' delete too.
    ''' </summary>
    Private Sub SaveFormN()
        Dim sqlTran As SqlTransaction = Nothing
        blnSaveFailed = False
        Try
            Cursor = Cursors.WaitCursor
            StrSql = "DELETE FROM dbo.[FormN] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
            sqlTran = cnTpForms.BeginTransaction()
            Dim sqlCmdDelete As New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' The reader is closed at once so the connection is free for the insert; without
            ' multiple active result sets a SqlConnection allows only one open reader.
            sqlCmdDelete.ExecuteReader.Close()

            ' Values go in through parameters, and every field, dates and amounts included, is
            ' sent as the control's text.
            StrSql = "INSERT INTO dbo.[FormN] (Application,ApplicantIs,ApplicantName,ApplicantAddress1,ApplicantAddress2,SuperannuationOn,Resignation,ResignationOn,TotalPeriodOfService,ContineousService,WithEffectFrom,DeathDate,DateOfSubmittion,NoticeDate1,UnderClause1,Rule1,NoticeDate2,UnderClause2,Rule2,BasisOfClaim,CausesOfTermination,TotalGratuityPayable,AmountOfGrauityClaimed,TotalWages,ReferenceNo,NomineeRecordingDate,LegalHeirWitness,CausesOfDeath,DeathWitness,PercentageOfGratuityPayableToNominee,EmployeeName,EmpAddress1,EmpAddress2,EmpMaritalStatus,Department,PostWithSerialNo,AppointmentDate,TerminationDate,EmployeeID,DeductorID) " & _
                    " VALUES (@Application, @ApplicantIs, @ApplicantName, @ApplicantAddress1, @ApplicantAddress2, @SuperannuationOn, @Resignation, @ResignationOn, @TotalPeriodOfService, @ContineousService, @WithEffectFrom, @DeathDate, @DateOfSubmittion, @NoticeDate1, @UnderClause1, @Rule1, @NoticeDate2, @UnderClause2, @Rule2, @BasisOfClaim, @CausesOfTermination, @TotalGratuityPayable, @AmountOfGrauityClaimed, @TotalWages, @ReferenceNo, @NomineeRecordingDate, @LegalHeirWitness, @CausesOfDeath, @DeathWitness, @PercentageOfGratuityPayableToNominee, @EmployeeName, @EmpAddress1, @EmpAddress2, @EmpMaritalStatus, @Department, @PostWithSerialNo, @AppointmentDate, @TerminationDate, @EmployeeID, @DeductorID)"
            Dim sqlCmdInsert As New SqlCommand(StrSql, cnTpForms, sqlTran)
            With sqlCmdInsert.Parameters
                .AddWithValue("@Application", txtApplication.Text)
                .AddWithValue("@ApplicantIs", cboApplicant.Text)
                .AddWithValue("@ApplicantName", cboApplicantName.Text)
                .AddWithValue("@ApplicantAddress1", txtApplicantAddress.Text)
                .AddWithValue("@ApplicantAddress2", txtApplicantAddress2.Text)
                .AddWithValue("@SuperannuationOn", txtSuperannuationOn.Text)
                .AddWithValue("@Resignation", txtResignation.Text)
                .AddWithValue("@ResignationOn", txtResignationOn.Text)
                .AddWithValue("@TotalPeriodOfService", txtServiceCompletionYears.Text)
                .AddWithValue("@ContineousService", txtContineousService.Text)
                .AddWithValue("@WithEffectFrom", txtWithEffectFrom.Text)
                .AddWithValue("@DeathDate", txtEmployeeOn.Text)
                .AddWithValue("@DateOfSubmittion", txtDateOfSubmitionOfApplication.Text)
                .AddWithValue("@NoticeDate1", txtNoticeDate1.Text)
                .AddWithValue("@UnderClause1", txtUnderClause1.Text)
                .AddWithValue("@Rule1", txtRule1.Text)
                .AddWithValue("@NoticeDate2", txtNoticeDate2.Text)
                .AddWithValue("@UnderClause2", txtUnderClause2.Text)
                .AddWithValue("@Rule2", txtRule2.Text)
                .AddWithValue("@BasisOfClaim", cboBasisOfClaim.Text)
                .AddWithValue("@CausesOfTermination", cboCausesOfTermination.Text)
                .AddWithValue("@TotalGratuityPayable", txtTotalGratuityPayable.Text)
                .AddWithValue("@AmountOfGrauityClaimed", txtAmountOfGratuityClaimed.Text)
                .AddWithValue("@TotalWages", txtWages.Text)
                .AddWithValue("@ReferenceNo", txtReferenceNo.Text)
                .AddWithValue("@NomineeRecordingDate", txtdateOfRecordingNomination.Text)
                .AddWithValue("@LegalHeirWitness", txtWitnessForHavingLegalHeir.Text)
                .AddWithValue("@CausesOfDeath", txtCausesOfDeath.Text)
                .AddWithValue("@DeathWitness", txtDeathWitness.Text)
                .AddWithValue("@PercentageOfGratuityPayableToNominee", txtPercentageOfGratuityPayableToNominee.Text)
                .AddWithValue("@EmployeeName", cboEmployeeName.Text)
                .AddWithValue("@EmpAddress1", txtAddressOfEmployee.Text)
                .AddWithValue("@EmpAddress2", txtEmployeeAddress2.Text)
                .AddWithValue("@EmpMaritalStatus", cboEmployeeMaritalStatus.Text)
                .AddWithValue("@Department", txtDepartment.Text)
                .AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
                .AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
                .AddWithValue("@TerminationDate", txtDateOfTermination.Text)
                ' The two ids are sent as their string forms.
                .AddWithValue("@EmployeeID", intEmployeeId.ToString)
                .AddWithValue("@DeductorID", intDeductorId.ToString)
            End With
            sqlCmdInsert.ExecuteNonQuery()
            sqlTran.Commit()
            MsgBox("Data Saved", MsgBoxStyle.Information)
            sqlReaderTPForms.Close()
        Catch ex As Exception
            blnSaveFailed = True
            ' SqlTransaction.Connection becomes Nothing after commit or rollback, so a failure
            ' after a successful Commit skips the rollback.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Cursor = Cursors.Default
            ' Closes the shared reader on both the success and failure paths.
            sqlReaderTPForms.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the stored rows for the given deductor and employee and copies back only a row whose
    ''' applicant type matches the current cboApplicant text, compared after trimming.
    ''' </summary>
    Private Sub LoadFormN(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM  dbo.[FormN] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed before reuse because the connection can hold only one
            ' open reader.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read()
                    ' A row saved for another applicant type is skipped, so rows can exist without
                    ' any field being filled; in that case the label and the fields keep their
                    ' previous state.
                    If Trim(cboApplicant.Text) = Trim(IIf(IsDBNull(sqlReaderTPForms("ApplicantIs")), "", sqlReaderTPForms("ApplicantIs"))) Then
                        ' Records the loaded row's EmployeeID in the shared intFormNAssesseeNo.
                        intFormNAssesseeNo = sqlReaderTPForms("EmployeeID")
                        txtApplication.Text = IIf(IsDBNull(sqlReaderTPForms("Application")), "", sqlReaderTPForms("Application"))
                        cboApplicant.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantIs")), "", sqlReaderTPForms("ApplicantIs"))
                        cboApplicantName.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantName")), "", sqlReaderTPForms("ApplicantName"))
                        txtApplicantAddress.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress1")), "", sqlReaderTPForms("ApplicantAddress1"))
                        txtApplicantAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress2")), "", sqlReaderTPForms("ApplicantAddress2"))
                        txtSuperannuationOn.Text = IIf(IsDBNull(sqlReaderTPForms("SuperannuationOn")), "", sqlReaderTPForms("SuperannuationOn"))
                        txtResignation.Text = IIf(IsDBNull(sqlReaderTPForms("Resignation")), "", sqlReaderTPForms("Resignation"))
                        txtResignationOn.Text = IIf(IsDBNull(sqlReaderTPForms("ResignationOn")), "", sqlReaderTPForms("ResignationOn"))
                        txtServiceCompletionYears.Text = IIf(IsDBNull(sqlReaderTPForms("TotalPeriodOfService")), "", sqlReaderTPForms("TotalPeriodOfService"))
                        txtContineousService.Text = IIf(IsDBNull(sqlReaderTPForms("ContineousService")), "", sqlReaderTPForms("ContineousService"))
                        txtWithEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms("WithEffectFrom")), "", sqlReaderTPForms("WithEffectFrom"))
                        txtEmployeeOn.Text = IIf(IsDBNull(sqlReaderTPForms("DeathDate")), "", sqlReaderTPForms("DeathDate"))
                        txtDateOfSubmitionOfApplication.Text = IIf(IsDBNull(sqlReaderTPForms("DateOfSubmittion")), "", sqlReaderTPForms("DateOfSubmittion"))
                        txtNoticeDate1.Text = IIf(IsDBNull(sqlReaderTPForms("NoticeDate1")), "", sqlReaderTPForms("NoticeDate1"))
                        txtUnderClause1.Text = IIf(IsDBNull(sqlReaderTPForms("UnderClause1")), "", sqlReaderTPForms("UnderClause1"))
                        txtRule1.Text = IIf(IsDBNull(sqlReaderTPForms("Rule1")), "", sqlReaderTPForms("Rule1"))
                        txtNoticeDate2.Text = IIf(IsDBNull(sqlReaderTPForms("NoticeDate2")), "", sqlReaderTPForms("NoticeDate2"))
                        txtUnderClause2.Text = IIf(IsDBNull(sqlReaderTPForms("UnderClause2")), "", sqlReaderTPForms("UnderClause2"))
                        txtRule2.Text = IIf(IsDBNull(sqlReaderTPForms("Rule2")), "", sqlReaderTPForms("Rule2"))
                        cboBasisOfClaim.Text = IIf(IsDBNull(sqlReaderTPForms("BasisOfClaim")), "", sqlReaderTPForms("BasisOfClaim"))
                        cboCausesOfTermination.Text = IIf(IsDBNull(sqlReaderTPForms("CausesOfTermination")), "", sqlReaderTPForms("CausesOfTermination"))
                        txtTotalGratuityPayable.Text = IIf(IsDBNull(sqlReaderTPForms("TotalGratuityPayable")), "", sqlReaderTPForms("TotalGratuityPayable"))
                        txtAmountOfGratuityClaimed.Text = IIf(IsDBNull(sqlReaderTPForms("AmountOfGrauityClaimed")), "", sqlReaderTPForms("AmountOfGrauityClaimed"))
                        txtWages.Text = IIf(IsDBNull(sqlReaderTPForms("TotalWages")), "", sqlReaderTPForms("TotalWages"))
                        txtReferenceNo.Text = IIf(IsDBNull(sqlReaderTPForms("ReferenceNo")), "", sqlReaderTPForms("ReferenceNo"))
                        txtdateOfRecordingNomination.Text = IIf(IsDBNull(sqlReaderTPForms("NomineeRecordingDate")), "", sqlReaderTPForms("NomineeRecordingDate"))
                        txtWitnessForHavingLegalHeir.Text = IIf(IsDBNull(sqlReaderTPForms("LegalHeirWitness")), "", sqlReaderTPForms("LegalHeirWitness"))
                        txtCausesOfDeath.Text = IIf(IsDBNull(sqlReaderTPForms("CausesOfDeath")), "", sqlReaderTPForms("CausesOfDeath"))
                        txtDeathWitness.Text = IIf(IsDBNull(sqlReaderTPForms("DeathWitness")), "", sqlReaderTPForms("DeathWitness"))
                        txtPercentageOfGratuityPayableToNominee.Text = IIf(IsDBNull(sqlReaderTPForms("PercentageOfGratuityPayableToNominee")), "", sqlReaderTPForms("PercentageOfGratuityPayableToNominee"))
                        cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeName")), "", sqlReaderTPForms("EmployeeName"))
                        txtAddressOfEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("EmpAddress1")), "", sqlReaderTPForms("EmpAddress1"))
                        txtEmployeeAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EmpAddress2")), "", sqlReaderTPForms("EmpAddress2"))
                        cboEmployeeMaritalStatus.Text = IIf(IsDBNull(sqlReaderTPForms("EmpMaritalStatus")), "", sqlReaderTPForms("EmpMaritalStatus"))
                        txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", sqlReaderTPForms("Department"))
                        txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms("PostWithSerialNo")), "", sqlReaderTPForms("PostWithSerialNo"))
                        txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms("AppointmentDate")), "", sqlReaderTPForms("AppointmentDate"))
                        txtDateOfTermination.Text = IIf(IsDBNull(sqlReaderTPForms("TerminationDate")), "", sqlReaderTPForms("TerminationDate"))

                        ' Shows that the fields came from a saved record.
                        lblFiilFromSave.Visible = True
                    End If
                End While
            Else
                ' With no stored row the label is hidden and the claim fields emptied.
                lblFiilFromSave.Visible = False
                ClearFields()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on every path, so the shared reader is never left open after a load.
            sqlReaderTPForms.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Empties only the claim-specific fields; applicant name and address and the employee details
    ''' from the list stay as they are.
    ''' </summary>
    Private Sub ClearFields()
        txtApplication.Text = ""
        txtSuperannuationOn.Text = ""
        txtResignation.Text = ""
        txtResignationOn.Text = ""
        txtServiceCompletionYears.Text = ""
        txtContineousService.Text = ""
        txtWithEffectFrom.Text = ""
        txtEmployeeOn.Text = ""
        txtDateOfSubmitionOfApplication.Text = ""
        txtNoticeDate1.Text = ""
        txtUnderClause1.Text = ""
        txtRule1.Text = ""
        txtNoticeDate2.Text = ""
        txtUnderClause2.Text = ""
        txtRule2.Text = ""
        cboBasisOfClaim.Text = ""
        cboCausesOfTermination.Text = ""
        txtTotalGratuityPayable.Text = ""
        txtAmountOfGratuityClaimed.Text = ""
        txtWages.Text = ""
        txtReferenceNo.Text = ""
        txtdateOfRecordingNomination.Text = ""
        txtWitnessForHavingLegalHeir.Text = ""
        txtCausesOfDeath.Text = ""
        txtDeathWitness.Text = ""
        txtPercentageOfGratuityPayableToNominee.Text = ""
        cboEmployeeName.SelectedIndex = cboEmployeeName.SelectedIndex
    End Sub

    ''' <summary>
    ''' Copies the date into txtDeathDate, whose handler in turn sets the termination date and
    ''' recomputes the service period.
    ''' </summary>
    Private Sub txtEmployeeOn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployeeOn.TextChanged
        txtDeathDate.Text = txtEmployeeOn.Text
    End Sub

    ''' <summary>
    ''' Fills the shared FormToPrint report and opens frmPrint with bytePrintForm set to
    ''' Print_Forms.None.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Cursor = Cursors.WaitCursor
        FormToPrint = New FormN
        bytePrintForm = Print_Forms.None

        crFormN = Nothing
        ' crFormN and FormToPrint now refer to the same report object, so PopulateFormN fills the
        ' one frmPrint uses.
        crFormN = FormToPrint
        PopulateFormN()
        frmPrint.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes every stored row for the current deductor and employee, whatever applicant type it
    ''' was saved for, without a confirmation prompt, then clears the claim fields and hides the
    ''' saved-data label.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM dbo.[FormN] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        ' The statement is run through ExecuteReader on the shared reader, which is closed
        ' straight away so the connection stays free for later commands.
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        txtApplication.Focus()
    End Sub

    ''' <summary>
    ''' A resignation date is taken as the termination date; that assignment also raises the
    ''' termination handler, which computes the same period again.
    ''' </summary>
    Private Sub txtResignationOn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResignationOn.TextChanged
        txtDateOfTermination.Text = txtResignationOn.Text
        TotalPeriodOfService(txtAppointmentDate.Text, txtDateOfTermination.Text)
        txtServiceCompletionYears.Text = Years.ToString & " Years, " & Months.ToString & " Months"
    End Sub

    ''' <summary>
    ''' Recomputes the period whenever the termination date changes, whether typed or copied in by
    ''' the resignation, death-date or employee handlers.
    ''' </summary>
    Private Sub txtDateOfTermination_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateOfTermination.TextChanged
        TotalPeriodOfService(txtAppointmentDate.Text, txtDateOfTermination.Text)
        txtServiceCompletionYears.Text = Years.ToString & " Years, " & Months.ToString & " Months"
    End Sub

    ''' <summary>
    ''' The death date becomes the termination date, so the chain from txtEmployeeOn ends in an
    ''' updated service period.
    ''' </summary>
    Private Sub txtDeathDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeathDate.TextChanged
        txtDateOfTermination.Text = txtDeathDate.Text
        TotalPeriodOfService(txtAppointmentDate.Text, txtDateOfTermination.Text)
        txtServiceCompletionYears.Text = Years.ToString & " Years, " & Months.ToString & " Months"
    End Sub
End Class
