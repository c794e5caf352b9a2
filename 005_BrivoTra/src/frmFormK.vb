' Fills in a claim form (the FormK report) for one employee of the current deductor. The employee
' list comes from EmployeeInfo, and a saved form is read from and written to the FormK table,
' keyed by DeductorID and EmployeeID. Picking an employee copies service details from the chosen
' list row, clears the claim fields, then calls LoadFormK to lay any saved row over them. Saving
' replaces the row inside a transaction and reloads it. Preview and print copy the current screen
' values into a FormK report. All queries run on the shared connection cnTpForms.
Imports System.Data.SqlClient

Public Class frmFormK
    ''' <summary>
    ''' Report being filled by PopulateFormK: a new FormK on each preview, and the same object as
    ''' FormToPrint on print.
    ''' </summary>
    Private crFormK As FormK
    ''' <summary>
    ''' Set only after SaveFormK commits, so btnSave_Click reloads the record only after a
    ''' successful save.
    ''' </summary>
    Private blnFormKSaved As Boolean
    Sub New()

        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm

    End Sub

    ''' <summary>
    ''' Builds a fresh report on every click, so values from an earlier preview can't carry over. It
    ''' fills the report from the current field values, saved or not, and shows it in a new preview
    ''' window.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Dim frmRepView As New frmRepPreview

        Cursor = Cursors.WaitCursor

        frmRepView.Text = "Form-K Preview" & " - " & txtApplicantName.Text

        crFormK = Nothing
        crFormK = New FormK
        PopulateFormK()
        frmRepView.crsReportViewer.ReportSource = crFormK
        frmRepView.Show()

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies each screen field into a named text object of crFormK through SetCrText, so crFormK
    ''' must be set before this runs. Some report fields join two inputs: with applicant religion A
    ''' and employee religion B, the religion line reads "A ' B", and a wage of 5000 prints as "5000
    ''' /-".
    ''' </summary>
    Private Sub PopulateFormK()
        SetCrText(crFormK, "txtEstablishmentName", txtEstablishmentName.Text)
        SetCrText(crFormK, "txtEstablishmentAddress", txtEstablishmentAddress.Text)
        SetCrText(crFormK, "txtEmployeeName", cboEmployeeName.Text)
        SetCrText(crFormK, "txtEmployeeWorkingEstablishment", txtEmployeeWorkingEstablishment.Text)
        SetCrText(crFormK, "txtEmplyeeDeathDate", txtEmplyeeDeathDate.Text)
        SetCrText(crFormK, "txtServiceOn", txtServiceOn.Text)
        SetCrText(crFormK, "txtRetirementDate", txtRetirementDate.Text)
        SetCrText(crFormK, "txtTotalYears", txtTotalYears.Text)
        SetCrText(crFormK, "txtWithEffectFrom", txtWithEffectFrom.Text)
        SetCrText(crFormK, "txtApplicantName", txtApplicantName.Text)
        SetCrText(crFormK, "txtApplicantAddress1", txtApplicantAddress.Text)
        SetCrText(crFormK, "txtMaritalStatusOfApplicant", cboMaritalStatusOfApplicant.Text)
        ' The employee name fills two report fields, the short one above and the full one here.
        SetCrText(crFormK, "txtEmployeeNameFull", cboEmployeeName.Text)
        SetCrText(crFormK, "txtRelationship", cboRelationship.Text)
        SetCrText(crFormK, "txtReligion", cboReligionApplicant.Text + " ' " + cboReligionEmployee.Text)
        ' Appointment date and total service share one line, e.g. "<date> , 3 Years, 4 Months".
        SetCrText(crFormK, "txtAppDateAndTotalPeriodOfService", txtAppointmentDate.Text + " , " + txtTotalYears.Text)
        SetCrText(crFormK, "txtDepartment", txtDepartment.Text)
        SetCrText(crFormK, "txtPostWithSerialNo", txtPostWithSerialNo.Text)
        SetCrText(crFormK, "txtTotalWages", txtTotalWages.Text + " /-")
        SetCrText(crFormK, "txtTerminationDateAndCauses", txtTerminationDate.Text + " By " + cboCausesOfTermination.Text)
        SetCrText(crFormK, "txtDeathDateAndEvidence", txtEmplyeeDeathDate.Text + " , " + txtEvidence.Text)
        SetCrText(crFormK, "txtTotalGratuityPayable", txtTotalGratuityPayable.Text + " /-")
        SetCrText(crFormK, "txtGratuityClaimesPercentage", txtGratuityClaimesPercentage.Text)
        SetCrText(crFormK, "txtBasisOfClaimAndEvidence", cboBasisOfClaim.Text + " ' " + txtClaimWitness.Text)
        SetCrText(crFormK, "txtPlace", txtPlace.Text)
        SetCrText(crFormK, "txtDate", txtDate.Text)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormK_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Centres the three heading labels across the form: a form 800 wide and a label 200 wide
        ' give x = 400 - 100 = 300.
        Label2.Location = New System.Drawing.Point((Me.Width / 2) - (Label2.Width / 2), 4)
        Label1.Location = New System.Drawing.Point((Me.Width / 2) - (Label1.Width / 2), 29)
        lblFiilFromSave.Location = New System.Drawing.Point((Me.Width / 2) - (lblFiilFromSave.Width / 2), 48)

        ' When the colour theme is on, the panel and the five buttons take their images from
        ' controls on frmAttaindenceRegForm.
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage

            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

        End If

        Dim sdaEmployee As New SqlDataAdapter

        Dim dtsEmployee As New DataSet
        Dim dtb As DataTable = New DataTable

        ' Column order matters, because rows are read by index: 0 name, 1 MaritalStatus, 2
        ' Department, 3 Designation, 4 JoinDate, 5 LeavingDate, 6 EmployeeId, 7 City. A NULL
        ' middle or last name becomes empty, so first name "A", no middle name and last name "B"
        ' show as "A  B", with two spaces.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),MaritalStatus,Department,Designation,JoinDate,LeavingDate,EmployeeId,City From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " Order By FirstName"

        sdaEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        sdaEmployee.Fill(dtsEmployee, "EmpList")

        dtb = dtsEmployee.Tables(0)

        ' Each combo item is a row of this table, so Items(i)(n) reads column n of the chosen
        ' employee.
        cboEmployeeName.DataSource = dtb
        cboEmployeeName.DisplayMember = dtb.Columns(0).ColumnName

        ' Takes the EmployeeId of the employee selected after binding, so that employee's saved
        ' form can be loaded at the end of Load.
        If cboEmployeeName.SelectedIndex <> -1 Then intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text + ", " + frmOrganisationIndex.txtAddress2.Text + ", " + frmOrganisationIndex.txtAddress3.Text + ", " + frmOrganisationIndex.txtAddress4.Text + ", " + frmOrganisationIndex.cboCity.Text + ", " + frmOrganisationIndex.cboState.Text
        ' Day comes first in the dd/MM/yyyy format used here.
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")

        LoadReligenCombo("EmployeeReligen", "FormK", cboReligionEmployee)
        LoadReligenCombo("EmployeeReligen", "FormK", cboReligionApplicant)
        If cboEmployeeName.SelectedIndex <> -1 Then LoadFormK(intEmployeeId, intDeductorId)

    End Sub

    ''' <summary>
    ''' Lays the saved row for this deductor and employee over the screen. When there is no saved
    ''' row, it clears the claim fields and restores the organisation's name and address.
    ''' </summary>
    Private Sub LoadFormK(ByVal intEmpID As Integer, ByVal intDedID As Integer)

        ' The religion lists are refilled before the saved values are written into their Text.
        LoadReligenCombo("EmployeeReligen", "FormK", cboReligionEmployee)
        LoadReligenCombo("EmployeeReligen", "FormK", cboReligionApplicant)


        Try
            StrSql = "SELECT * FROM  dbo.[FormK] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)

            ' The shared reader is closed first, because a SqlConnection without multiple active
            ' result sets can't run a command while another reader on it is open.
            sqlReaderTPForms.Close()

            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                ' SaveFormK deletes before it inserts, so normally one row comes back; if more
                ' did, the last row read would win.
                Do While sqlReaderTPForms.Read
                    ' Records in intFormKAssesseeNo whose saved form is on screen.
                    intFormKAssesseeNo = sqlReaderTPForms("EmployeeID")

                    ' Each NULL column becomes an empty string.
                    cboReligionEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeReligen")) = True, "", sqlReaderTPForms("EmployeeReligen"))
                    txtTotalWages.Text = IIf(IsDBNull(sqlReaderTPForms("TotalWages")) = True, "", sqlReaderTPForms("TotalWages"))
                    txtTotalGratuityPayable.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityPayableToEmployee")) = True, "", sqlReaderTPForms("GratuityPayableToEmployee"))
                    cboCausesOfTermination.Text = IIf(IsDBNull(sqlReaderTPForms("CausesOfTermination")) = True, "", sqlReaderTPForms("CausesOfTermination"))
                    ' Setting the death date, and the retirement date below, runs their
                    ' TextChanged handlers, which overwrite the termination date. The termination
                    ' date is assigned last, so the saved value is the one that stays.
                    txtEmplyeeDeathDate.Text = IIf(IsDBNull(sqlReaderTPForms("DateOfDeath")) = True, "", sqlReaderTPForms("DateOfDeath"))
                    txtEvidence.Text = IIf(IsDBNull(sqlReaderTPForms("EvidenceOfDeath")) = True, "", sqlReaderTPForms("EvidenceOfDeath"))
                    txtServiceOn.Text = IIf(IsDBNull(sqlReaderTPForms("SuperannuationOn")) = True, "", sqlReaderTPForms("SuperannuationOn"))
                    txtRetirementDate.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityPayableDate")) = True, "", sqlReaderTPForms("GratuityPayableDate"))
                    txtWithEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms("WithEffectFrom")) = True, "", sqlReaderTPForms("WithEffectFrom"))
                    txtApplicantName.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantName")) = True, "", sqlReaderTPForms("ApplicantName"))
                    txtApplicantAddress.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress")) = True, "", sqlReaderTPForms("ApplicantAddress"))
                    cboMaritalStatusOfApplicant.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantMaritalStatus")) = True, "", sqlReaderTPForms("ApplicantMaritalStatus"))
                    cboReligionApplicant.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantReligen")) = True, "", sqlReaderTPForms("ApplicantReligen"))
                    cboRelationship.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantRelationWithEmployee")) = True, "", sqlReaderTPForms("ApplicantRelationWithEmployee"))
                    cboBasisOfClaim.Text = IIf(IsDBNull(sqlReaderTPForms("BasisOfClaim")) = True, "", sqlReaderTPForms("BasisOfClaim"))
                    txtClaimWitness.Text = IIf(IsDBNull(sqlReaderTPForms("EvidenceOfClaim")) = True, "", sqlReaderTPForms("EvidenceOfClaim"))
                    txtGratuityClaimesPercentage.Text = IIf(IsDBNull(sqlReaderTPForms("PercentageOfGratuityClaimed")) = True, "", sqlReaderTPForms("PercentageOfGratuityClaimed"))
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")) = True, "", sqlReaderTPForms("EstablishmentName"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress")) = True, "", sqlReaderTPForms("EstAddress"))
                    txtEmployeeWorkingEstablishment.Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeOf")) = True, "", sqlReaderTPForms("EmployeeOf"))
                    cboMaritalStatusOfEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("EmpMaritalStatus")) = True, "", sqlReaderTPForms("EmpMaritalStatus"))
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms("Department")) = True, "", sqlReaderTPForms("Department"))
                    txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms("PostWithSerialNo")) = True, "", sqlReaderTPForms("PostWithSerialNo"))
                    txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms("AppointmentDate")) = True, "", sqlReaderTPForms("AppointmentDate"))
                    txtTerminationDate.Text = IIf(IsDBNull(sqlReaderTPForms("TerminationDate")) = True, "", sqlReaderTPForms("TerminationDate"))

                    ' The label shows that the fields came from a saved record.
                    lblFiilFromSave.Visible = True
                Loop
            Else

                lblFiilFromSave.Visible = False
                ClearFields()
                ' A saved row loaded for an earlier employee may have replaced the establishment
                ' name and address, and ClearFields keeps them. They are reset to the
                ' organisation's values here.
                txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text
                txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text + ", " + frmOrganisationIndex.txtAddress2.Text + ", " + frmOrganisationIndex.txtAddress3.Text + ", " + frmOrganisationIndex.txtAddress4.Text + ", " + frmOrganisationIndex.cboCity.Text + ", " + frmOrganisationIndex.cboState.Text

            End If

        Catch ex As Exception
            ' The error is only shown; the form stays open with whatever fields were already set.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes the reader on success and on failure alike, so later commands on cnTpForms
            ' can run.
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every text change of the combo. The fields are cleared first, and the routine stops
    ''' there when no item is selected.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(sender As Object, e As EventArgs) Handles cboEmployeeName.TextChanged

        ' Clearing must come before the list values are copied in: clearing the death and
        ' retirement dates runs their handlers, which can blank the termination date.
        ClearFields()

        If cboEmployeeName.SelectedIndex = -1 Then Exit Sub

        ' strEmpName holds column 1, MaritalStatus, not a name. "0" selects the first entry of
        ' cboMaritalStatusOfEmployee, "1" the second, and anything else, or NULL, leaves none
        ' selected.
        Dim strEmpName As String = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1)) = True, "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1))

        If strEmpName = "0" Then
            cboMaritalStatusOfEmployee.SelectedIndex = 0
        ElseIf strEmpName = "1" Then
            cboMaritalStatusOfEmployee.SelectedIndex = 1
        Else
            cboMaritalStatusOfEmployee.SelectedIndex = -1
        End If

        ' Department, designation, join date and leaving date fill the department, post,
        ' appointment and termination boxes. Setting the termination date also runs
        ' txtTerminationDate_TextChanged.
        txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)) = True, "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2))
        txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)) = True, "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3))
        txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4)) = True, "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4))
        txtTerminationDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5)) = True, "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5))


        ' The employee's City becomes the place.
        txtPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(7)) = True, "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(7))

        ' The result is read back through Years and Months, e.g. 3 and 4 give "3 Years, 4 Months".
        TotalPeriodOfService(txtAppointmentDate.Text, txtTerminationDate.Text)
        txtTotalYears.Text = Years.ToString & " Years, " & Months.ToString & " Months"

        ' The chosen EmployeeId goes into the shared intEmployeeId, which save and delete also use
        ' as their key.
        intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)
        LoadFormK(intEmployeeId, intDeductorId)
        txtEstablishmentName.Focus()

    End Sub
    ''' <summary>
    ''' Clears only the claim, applicant and employing establishment fields and resets the date to
    ''' today. The name, establishment name and address, department, post and service dates are kept.
    ''' </summary>
    Private Sub ClearFields()

        cboReligionEmployee.SelectedIndex = -1
        txtTotalWages.Text = ""
        txtTotalGratuityPayable.Text = ""
        cboCausesOfTermination.Text = ""
        ' Clearing this box, and the retirement date below, runs their TextChanged handlers, which
        ' copy the empty text into the termination date.
        txtEmplyeeDeathDate.Text = ""
        txtEvidence.Text = ""
        txtServiceOn.Text = ""
        txtRetirementDate.Text = ""
        txtWithEffectFrom.Text = ""
        txtApplicantName.Text = ""
        txtApplicantAddress.Text = ""
        txtEmployeeWorkingEstablishment.Text = ""
        cboMaritalStatusOfApplicant.Text = ""
        cboReligionApplicant.Text = ""
        cboRelationship.Text = ""
        cboBasisOfClaim.Text = ""
        txtClaimWitness.Text = ""
        txtGratuityClaimesPercentage.Text = ""
        cboPaymentMadeIn.Text = ""
        ' The date is reset to today, not emptied.
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        SaveFormK()
        ' Reloading only after a commit makes the fields match the stored row and shows the
        ' saved-data label.
        If blnFormKSaved Then LoadFormK(intEmployeeId, intDeductorId)
    End Sub
    ''' <summary>
    ''' Replaces the saved form for intDeductorId and intEmployeeId. The old row is deleted and the
    ''' new one inserted in one transaction, so on failure the rollback leaves the previous row in
    ''' place.
    ''' </summary>
    Private Sub SaveFormK()
        Dim sqlTrans As SqlTransaction = Nothing
        blnFormKSaved = False
        Try
            Cursor = Cursors.WaitCursor
            sqlTrans = cnTpForms.BeginTransaction()

            StrSql = "DELETE FROM dbo.[FormK] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
            Dim sqlCmdDelete = New SqlCommand(StrSql, cnTpForms)
            sqlCmdDelete.Transaction = sqlTrans

            ' The delete runs through a reader that is closed at once, freeing the connection for
            ' the insert.
            sqlCmdDelete.ExecuteReader().Close()

            StrSql = "INSERT INTO dbo.[FormK] (EmployeeReligen,TotalWages,GratuityPayableToEmployee,CausesOfTermination,DateOfDeath,EvidenceOfDeath,SuperannuationOn,GratuityPayableDate,WithEffectFrom,ApplicantName,ApplicantAddress,ApplicantMaritalStatus,ApplicantReligen,ApplicantRelationWithEmployee,BasisOfClaim,EvidenceOfClaim,PercentageOfGratuityClaimed,EstablishmentName,EstAddress,EmployeeOf,EmpMaritalStatus,Department,PostWithSerialNo,AppointmentDate,TerminationDate,EmployeeID,DeductorID) " & _
                " VALUES (@EmployeeReligen, @TotalWages, @GratuityPayableToEmployee, @CausesOfTermination, @DateOfDeath, @EvidenceOfDeath, @SuperannuationOn, @GratuityPayableDate, @WithEffectFrom, @ApplicantName, @ApplicantAddress, @ApplicantMaritalStatus, @ApplicantReligen, @ApplicantRelationWithEmployee, @BasisOfClaim, @EvidenceOfClaim, @PercentageOfGratuityClaimed, @EstablishmentName, @EstAddress, @EmployeeOf, @EmpMaritalStatus, @Department, @PostWithSerialNo, @AppointmentDate, @TerminationDate, @EmployeeID, @DeductorID)"

            Dim sqlCmdInsert = New SqlCommand(StrSql, cnTpForms)
            sqlCmdInsert.Transaction = sqlTrans
            ' Every value is stored as the text shown, dates and amounts included; an empty box
            ' stores an empty string, not NULL.
            sqlCmdInsert.Parameters.AddWithValue("@EmployeeReligen", cboReligionEmployee.Text)
            sqlCmdInsert.Parameters.AddWithValue("@TotalWages", txtTotalWages.Text)
            sqlCmdInsert.Parameters.AddWithValue("@GratuityPayableToEmployee", txtTotalGratuityPayable.Text)
            sqlCmdInsert.Parameters.AddWithValue("@CausesOfTermination", cboCausesOfTermination.Text)
            sqlCmdInsert.Parameters.AddWithValue("@DateOfDeath", txtEmplyeeDeathDate.Text)
            sqlCmdInsert.Parameters.AddWithValue("@EvidenceOfDeath", txtEvidence.Text)
            sqlCmdInsert.Parameters.AddWithValue("@SuperannuationOn", txtServiceOn.Text)
            sqlCmdInsert.Parameters.AddWithValue("@GratuityPayableDate", txtRetirementDate.Text)
            sqlCmdInsert.Parameters.AddWithValue("@WithEffectFrom", txtWithEffectFrom.Text)
            sqlCmdInsert.Parameters.AddWithValue("@ApplicantName", txtApplicantName.Text)
            sqlCmdInsert.Parameters.AddWithValue("@ApplicantAddress", txtApplicantAddress.Text)
            sqlCmdInsert.Parameters.AddWithValue("@ApplicantMaritalStatus", cboMaritalStatusOfApplicant.Text)
            sqlCmdInsert.Parameters.AddWithValue("@ApplicantReligen", cboReligionApplicant.Text)
            sqlCmdInsert.Parameters.AddWithValue("@ApplicantRelationWithEmployee", cboRelationship.Text)
            sqlCmdInsert.Parameters.AddWithValue("@BasisOfClaim", cboBasisOfClaim.Text)
            sqlCmdInsert.Parameters.AddWithValue("@EvidenceOfClaim", txtClaimWitness.Text)
            sqlCmdInsert.Parameters.AddWithValue("@PercentageOfGratuityClaimed", txtGratuityClaimesPercentage.Text)
            sqlCmdInsert.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
            sqlCmdInsert.Parameters.AddWithValue("@EstAddress", txtEstablishmentAddress.Text)
            sqlCmdInsert.Parameters.AddWithValue("@EmployeeOf", txtEmployeeWorkingEstablishment.Text)
            sqlCmdInsert.Parameters.AddWithValue("@EmpMaritalStatus", cboMaritalStatusOfEmployee.Text)
            sqlCmdInsert.Parameters.AddWithValue("@Department", txtDepartment.Text)
            sqlCmdInsert.Parameters.AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
            sqlCmdInsert.Parameters.AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
            sqlCmdInsert.Parameters.AddWithValue("@TerminationDate", txtTerminationDate.Text)
            ' Both keys are passed as strings.
            sqlCmdInsert.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            sqlCmdInsert.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            sqlCmdInsert.ExecuteNonQuery()
            ' The commit comes only after both statements succeed, and blnFormKSaved is set after
            ' it.
            sqlTrans.Commit()
            blnFormKSaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            ' SqlTransaction.Connection is Nothing once the transaction is no longer usable, so
            ' this check skips a rollback that would itself throw.
            If sqlTrans IsNot Nothing AndAlso sqlTrans.Connection IsNot Nothing Then sqlTrans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Cursor = Cursors.Default
            ' Closes the shared reader, as every other path here does after running a command.
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills a new FormK, held in FormToPrint, with the current fields and opens frmPrint.
    ''' bytePrintForm is set to Print_Forms.None first.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Cursor = Cursors.WaitCursor
        FormToPrint = New FormK
        bytePrintForm = Print_Forms.None
        crFormK = Nothing
        ' crFormK and FormToPrint now refer to the same report, so PopulateFormK fills the one
        ' held in FormToPrint.
        crFormK = FormToPrint
        PopulateFormK()
        frmPrint.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the saved row for the current deductor and employee without asking first. It then
    ''' clears the claim fields and hides the saved-data label.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM dbo.[FormK] WHERE DeductorID=" & intDeductorId.ToString() & " AND EmployeeID=" & intEmployeeId.ToString() & ""

        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)

        ' Closed first for the same reason as in LoadFormK: the connection can't open a new reader
        ' while another is open.
        sqlReaderTPForms.Close()

        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

        sqlReaderTPForms.Close()

        ClearFields()

        lblFiilFromSave.Visible = False

        MsgBox("Date Deleted")
        txtEstablishmentName.Focus()
    End Sub

    ''' <summary>
    ''' Recomputes the total service whenever the termination date changes, including changes made
    ''' by the death and retirement date handlers below.
    ''' </summary>
    Private Sub txtTerminationDate_TextChanged(sender As Object, e As EventArgs) Handles txtTerminationDate.TextChanged
        TotalPeriodOfService(txtAppointmentDate.Text, txtTerminationDate.Text)
        txtTotalYears.Text = Years.ToString & " Years, " & Months.ToString & " Months"
    End Sub

    ''' <summary>
    ''' A death date becomes the termination date, which in turn updates the total service.
    ''' </summary>
    Private Sub txtEmplyeeDeathDate_TextChanged(sender As Object, e As EventArgs) Handles txtEmplyeeDeathDate.TextChanged
        txtTerminationDate.Text = txtEmplyeeDeathDate.Text
    End Sub

    ''' <summary>
    ''' A retirement date also becomes the termination date; whichever of the two changed last sets
    ''' it.
    ''' </summary>
    Private Sub txtRetirementDate_TextChanged(sender As Object, e As EventArgs) Handles txtRetirementDate.TextChanged
        txtTerminationDate.Text = txtRetirementDate.Text
    End Sub
End Class
