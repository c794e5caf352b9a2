' Edits, stores, previews and prints a FormT record for one employee of the current deductor,
' using a Crystal Reports FormT report and the shared connection cnTpForms. The applicant type
' chosen in cboApplicant decides which panel shows and which combo receives the employee list.
' Picking a person sets the shared intEmployeeId and calls LoadFormT, which refills the fields
' from a saved row whose ApplicantIs matches the current applicant type. Saving replaces the row
' for the deductor and employee pair inside a transaction, then reloads it. Preview and print each
' build a new report in crFormT and fill it through PopulateFormT.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class frmFormT
    ''' <summary>
    ''' The report being filled; preview and print each replace it with a new FormT so no values
    ''' carry over from an earlier report.
    ''' </summary>
    Dim crFormT As FormT
    ''' <summary>
    ''' Set by SaveFormT so that btnSave_Click reloads the record only after a successful commit.
    ''' </summary>
    Dim blnSaveFailed As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = My.Forms.frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Creates a new report, fills it from the current fields and shows it in a new preview window
    ''' titled with the applicant name. crFormT must be assigned before PopulateFormT runs, because
    ''' PopulateFormT writes into crFormT.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmPreview As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor

        frmPreview.Text = "Form-T Preview - " & cboApplicantName.Text
        crFormT = Nothing
        crFormT = New FormT

        PopulateFormT()

        frmPreview.crsReportViewer.ReportSource = crFormT
        frmPreview.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the field text into the report's named text objects through SetCrText. The applicant
    ''' index picks the source fields. Index 0 uses the employee panel. Index 1 fills txtNomineeOf
    ''' and any other index fills txtLegalHeirOf, and both of these use the nominee panel. Each
    ''' amount gets " /-" appended, so "5000" prints as "5000 /-".
    ''' </summary>
    Private Sub PopulateFormT()
        With crFormT
            SetCrText(crFormT, "txtApplication", txtApplication.Text)
            SetCrText(crFormT, "txtApplicationDate", txtApplicationDate.Text)
            SetCrText(crFormT, "txtApplicantName", cboApplicantName.Text)
            SetCrText(crFormT, "txtApplicantAddress", txtApplicantAddress.Text)
            SetCrText(crFormT, "txtEmployerName", txtEmployerName.Text)
            SetCrText(crFormT, "txtEmployerAddress", txtEmployerAddress.Text)
            If cboApplicant.SelectedIndex = 0 Then
                SetCrText(crFormT, "txtNoticeDated", txtNoticeDateEmployee.Text)
                SetCrText(crFormT, "txtRule", txtRuleEmployee.Text)
                SetCrText(crFormT, "txtGratuityPayment", txtGratuityPayabletoEmployee.Text & " /-")
            Else
                ' Only one of the two relation text objects is set, so the other keeps whatever
                ' value the new report gives it.
                If cboApplicant.SelectedIndex = 1 Then
                    SetCrText(crFormT, "txtNomineeOf", cboEmployeeName.Text)
                Else
                    SetCrText(crFormT, "txtLegalHeirOf", cboEmployeeName.Text)
                End If
                SetCrText(crFormT, "txtNoticeDated", txtNoticeDateNominee.Text)
                SetCrText(crFormT, "txtRule", txtRuleNominee.Text)
                SetCrText(crFormT, "txtGratuityPayment", txtGratuityPayabletoNominee.Text & " /-")
            End If
            SetCrText(crFormT, "txtSection", txtSection.Text)
            SetCrText(crFormT, "txtRecoveryAmount", txtGratuityRecovery.Text & " /-")
            SetCrText(crFormT, "txtPlace", txtPlace.Text)
            SetCrText(crFormT, "txtDate", txtDate.Text)
        End With
    End Sub
    ''' <summary>
    ''' Runs only when an item is selected. Both panels are placed in grpApplication at (150, 61),
    ''' and only the one for the current type is visible. For Employee the applicant is the
    ''' employee, so the employee list goes into cboApplicantName. For other types it goes into
    ''' cboEmployeeName, and lblApplicant is relabelled.
    ''' </summary>
    Private Sub cboApplicant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboApplicant.TextChanged
        If cboApplicant.SelectedIndex <> -1 Then
            grpApplication.Controls.Add(pnlEmployee)
            grpApplication.Controls.Add(pnlNominee)
            If cboApplicant.Text = "Employee" Then
                pnlEmployee.Visible = True
                pnlNominee.Visible = False
                pnlEmployee.Location = New System.Drawing.Point(150, 61)
                LoadEmployeeList(cboApplicantName)
            Else
                pnlEmployee.Visible = False
                pnlNominee.Visible = True
                pnlNominee.Location = New System.Drawing.Point(150, 61)
                If cboApplicant.Text = "Nominee" Then
                    lblApplicant.Text = "a nominee"
                    LoadEmployeeList(cboEmployeeName)
                Else
                    lblApplicant.Text = "legal heir"
                    ' The legal heir branch loads no list for the applicant, so the old applicant
                    ' name and address are cleared.
                    cboApplicantName.Text = ""
                    txtApplicantAddress.Text = ""
                    LoadEmployeeList(cboEmployeeName)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the given combo with the current deductor's employees, ordered by first name. The
    ''' columns are read by position elsewhere: 0 is the full name, 1 the address, 2 EmployeeId and
    ''' 3 City, so their order must stay. A NULL middle name becomes empty, so first name "Asha"
    ''' with last name "Rao" shows as "Asha  Rao" with two spaces. Under SQL Server's default NULL
    ''' concatenation, a NULL in any address part makes the whole address NULL, which the handlers
    ''' turn into "".
    ''' </summary>
    Private Sub LoadEmployeeList(ByRef cbo As ComboBox)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable

        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),Address1+' '+Address2+" & _
                 "' '+Address3+' '+City+' '+State,EmployeeId,City From [EmployeeInfo] Where " & _
                 "DeductorId=" & intDeductorId.ToString() & " " & _
                 "Order By FirstName"
        da = New SqlDataAdapter(StrSql, cnTpForms)
        da.Fill(ds, "EmpList")
        dt = ds.Tables(0)
        cbo.DataSource = dt
        cbo.DisplayMember = dt.Columns(0).ColumnName
    End Sub
    ''' <summary>
    ''' Fills cboApplicantName with the nominees saved for intEmployeeId under the current deductor:
    ''' column 0 is the name, 1 the address and 2 EmployeeID. intEmployeeId must already hold the
    ''' chosen employee, which cboEmployeeName_TextChanged sets just before calling this.
    ''' </summary>
    Private Sub LoadNomineeList()
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable

        StrSql = "SELECT NomineeName,NomineeAddress,EmployeeID From [GratuityNomineeDetails] Where " & _
                 "DeductorId=" & intDeductorId.ToString() & " " & _
                 "AND EmployeeID=" & intEmployeeId.ToString()
        da = New SqlDataAdapter(StrSql, cnTpForms)
        da.Fill(ds, "NomineeList")
        dt = ds.Tables(0)
        cboApplicantName.DataSource = dt
        cboApplicantName.DisplayMember = dt.Columns(0).ColumnName
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres three labels horizontally with x = form width / 2 - label width / 2. For example, a
    ''' 800 wide form and a 200 wide label give x = 300. Theme images are borrowed from controls on
    ''' frmAttaindenceRegForm.
    ''' </summary>
    Private Sub frmFormT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Location = New System.Drawing.Point((Me.Width / 2) - (Label2.Width / 2), 8)
        Label1.Location = New System.Drawing.Point((Me.Width / 2) - (Label1.Width / 2), 37)
        lblFiilFromSave.Location = New System.Drawing.Point((Me.Width / 2) - (lblFiilFromSave.Width / 2), 52)

        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' Employer details come from frmOrganisationIndex. The address parts are joined with ", "
        ' even when a part is empty.
        txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
        txtEmployerAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & _
                            frmOrganisationIndex.txtAddress2.Text & ", " & _
                            frmOrganisationIndex.txtAddress3.Text & ", " & _
                            frmOrganisationIndex.txtAddress4.Text & ", " & _
                            frmOrganisationIndex.cboCity.Text & ", " & _
                            frmOrganisationIndex.cboState.Text
        ' Both dates are kept as dd/MM/yyyy text. SaveFormT stores them as that same text.
        txtApplicationDate.Text = Format(Date.Today(), "dd/MM/yyyy")
        txtDate.Text = Format(Date.Today(), "dd/MM/yyyy")
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
    End Sub

    ''' <summary>
    ''' Acts only on a real selection. It clears the fields, then works out intEmployeeId. For
    ''' Employee, the ID is column 2 of the chosen employee row. For the other types, it comes from
    ''' the row selected in cboEmployeeName. LoadFormT then refills the fields for that employee.
    ''' </summary>
    Private Sub cboApplicantName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboApplicantName.TextChanged
        If cboApplicantName.SelectedIndex <> -1 Then
            ClearFields()
            lblFiilFromSave.Visible = False

            If cboApplicant.Text = "Employee" Then
                ' Items returns Object, so indexing the DataRowView by column position is late
                ' bound, which Option Strict Off allows.
                intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(2)
                txtApplicantAddress.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(1)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(1))
                txtPlace.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(3)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(3))
            ElseIf cboApplicant.Text = "Nominee" Then
                intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)
                txtApplicantAddress.Text = IIf(IsDBNull(cboApplicantName.Items(cboApplicantName.SelectedIndex)(1)), "", cboApplicantName.Items(cboApplicantName.SelectedIndex)(1))
                ' A nominee row has no city column, so the place falls back to the organisation's
                ' city.
                txtPlace.Text = frmOrganisationIndex.cboCity.Text
            Else
                intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)
            End If
            LoadFormT(intEmployeeId, intDeductorId)
            cboApplicant.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Sets intEmployeeId from the chosen employee row. For a nominee, it clears the old applicant
    ''' and reloads the nominee list for this employee. For a legal heir, it clears the applicant so
    ''' a new one can be typed. LoadFormT then shows any saved record.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        If cboEmployeeName.SelectedIndex <> -1 Then
            ClearFields()
            lblFiilFromSave.Visible = False

            intEmployeeId = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)
            If Trim(cboApplicant.Text) = "Nominee" Then
                cboApplicantName.Text = ""
                txtApplicantAddress.Text = ""
                LoadNomineeList()
            ElseIf Trim(cboApplicant.Text) = "Legal heir" Then
                cboApplicantName.Text = ""
                txtApplicantAddress.Text = ""
            End If
            LoadFormT(intEmployeeId, intDeductorId)
            cboApplicant.Focus()
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormT()
        If Not blnSaveFailed Then LoadFormT(intEmployeeId, intDeductorId)
    End Sub
    ''' <summary>
    ''' Deletes every FormT row for the deductor and employee pair and inserts one new row, both in
    ''' one transaction. After a commit the pair holds only the new row, and a rollback keeps the
    ''' old rows. Index 0 leaves out EmployeeName. Other applicant types store the employee chosen
    ''' in cboEmployeeName.
    ''' </summary>
    Private Sub SaveFormT()
        Dim sqlTran As SqlTransaction = Nothing
        blnSaveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            StrSql = "DELETE FROM dbo.[FormT] " & _
                     "WHERE DeductorID=" & intDeductorId.ToString() & " AND EmployeeID=" & intEmployeeId.ToString() & ""
            ' Both commands are given sqlTran, because SqlCommand refuses to run on a connection
            ' with a pending transaction unless the command is enlisted in it.
            sqlTran = cnTpForms.BeginTransaction()
            Dim sqlCmd As New SqlCommand(StrSql, cnTpForms, sqlTran)

            ' The delete runs through a reader that is closed at once, so the insert can then run
            ' on the same connection.
            Dim sqlReader As SqlDataReader = sqlCmd.ExecuteReader
            sqlReader.Close()

            If cboApplicant.SelectedIndex = 0 Then
                StrSql = "INSERT INTO dbo.[FormT] " & _
                         "(ApplicantIs,ApplicantName,ApplicantAddress,Application,ApplicationDate," & _
                         "NoticeDate,UnderRule,GratuityPayable,Section,GratuityRecovery,EmployerName," & _
                         "EmployerAddress,EmployeeID,DeductorID) " & _
                         " " & _
                         "VALUES (@ApplicantIs, @ApplicantName, @ApplicantAddress, @Application, @ApplicationDate, " & _
                         "@NoticeDate, @UnderRule, @GratuityPayable, @Section, @GratuityRecovery, @EmployerName, " & _
                         "@EmployerAddress, @EmployeeID, @DeductorID)"
            Else
                StrSql = "INSERT INTO dbo.[FormT] " & _
                         "(ApplicantIs,ApplicantName,ApplicantAddress,Application,ApplicationDate," & _
                         "NoticeDate,UnderRule,GratuityPayable,Section,GratuityRecovery,EmployerName," & _
                         "EmployerAddress,EmployeeName,EmployeeID,DeductorID) " & _
                         " " & _
                         "VALUES (@ApplicantIs, @ApplicantName, @ApplicantAddress, @Application, @ApplicationDate, " & _
                         "@NoticeDate, @UnderRule, @GratuityPayable, @Section, @GratuityRecovery, @EmployerName, " & _
                         "@EmployerAddress, @EmployeeName, @EmployeeID, @DeductorID)"
            End If

            Dim sqlCmd1 As New SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlCmd1.Parameters.AddWithValue("@ApplicantIs", cboApplicant.Text)
            sqlCmd1.Parameters.AddWithValue("@ApplicantName", cboApplicantName.Text)
            sqlCmd1.Parameters.AddWithValue("@ApplicantAddress", txtApplicantAddress.Text)
            sqlCmd1.Parameters.AddWithValue("@Application", txtApplication.Text)
            sqlCmd1.Parameters.AddWithValue("@ApplicationDate", txtApplicationDate.Text)
            ' This branch must match the statement chosen above. @EmployeeName is added only when
            ' its column is in the INSERT.
            If cboApplicant.SelectedIndex = 0 Then
                sqlCmd1.Parameters.AddWithValue("@NoticeDate", txtNoticeDateEmployee.Text)
                sqlCmd1.Parameters.AddWithValue("@UnderRule", txtRuleEmployee.Text)
                sqlCmd1.Parameters.AddWithValue("@GratuityPayable", txtGratuityPayabletoEmployee.Text)
            Else
                sqlCmd1.Parameters.AddWithValue("@NoticeDate", txtNoticeDateNominee.Text)
                sqlCmd1.Parameters.AddWithValue("@UnderRule", txtRuleNominee.Text)
                sqlCmd1.Parameters.AddWithValue("@GratuityPayable", txtGratuityPayabletoNominee.Text)
                sqlCmd1.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            End If
            sqlCmd1.Parameters.AddWithValue("@Section", txtSection.Text)
            sqlCmd1.Parameters.AddWithValue("@GratuityRecovery", txtGratuityRecovery.Text)
            sqlCmd1.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
            sqlCmd1.Parameters.AddWithValue("@EmployerAddress", txtEmployerAddress.Text)
            ' The IDs are passed as strings built from the shared integers, the same values the
            ' DELETE used.
            sqlCmd1.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString())
            sqlCmd1.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString())

            sqlCmd1.ExecuteNonQuery()
            sqlTran.Commit()

            MsgBox("Data Saved", MsgBoxStyle.Information)
            sqlReaderTPForms.Close()
        Catch ex As Exception
            blnSaveFailed = True
            ' A committed or rolled-back SqlTransaction has no Connection. So a failure that
            ' happens after Commit does not attempt a second rollback.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            sqlReaderTPForms.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the saved rows for the pair into the shared reader. A row counts only when its
    ''' ApplicantIs, trimmed with NULL taken as "", equals the current applicant type. A matching
    ''' row fills the fields and shows lblFiilFromSave. A non-matching row clears the fields. With
    ''' several rows, the last one read decides the final state.
    ''' </summary>
    Private Sub LoadFormT(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM  dbo.[FormT] " & _
                     "WHERE DeductorID=" & intDedID.ToString() & " AND EmployeeID=" & intEmpID.ToString() & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' The previous shared reader is closed before a new one opens on the same connection.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    intFormTAssesseeNo = sqlReaderTPForms("EmployeeID")
                    ' For example, if the saved ApplicantIs is "Nominee" while the combo shows
                    ' "Employee", the fields are cleared and the label is hidden.
                    If Trim(cboApplicant.Text) = Trim(IIf(IsDBNull(sqlReaderTPForms("ApplicantIs")), "", sqlReaderTPForms("ApplicantIs"))) Then
                        ' Nominee and legal heir also restore the applicant and the nominee panel.
                        ' The employee panel fields below are filled from the same columns for
                        ' every matching type.
                        If cboApplicant.Text = "Nominee" Or cboApplicant.Text = "Legal heir" Then
                            cboApplicantName.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantName")), "", sqlReaderTPForms("ApplicantName"))
                            txtApplicantAddress.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicantAddress")), "", sqlReaderTPForms("ApplicantAddress"))
                            txtNoticeDateNominee.Text = IIf(IsDBNull(sqlReaderTPForms("NoticeDate")), "", sqlReaderTPForms("NoticeDate"))
                            txtRuleNominee.Text = IIf(IsDBNull(sqlReaderTPForms("UnderRule")), "", sqlReaderTPForms("UnderRule"))
                            txtGratuityPayabletoNominee.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityPayable")), "", sqlReaderTPForms("GratuityPayable"))
                        End If
                        txtApplication.Text = IIf(IsDBNull(sqlReaderTPForms("Application")), "", sqlReaderTPForms("Application"))
                        txtApplicationDate.Text = IIf(IsDBNull(sqlReaderTPForms("ApplicationDate")), "", sqlReaderTPForms("ApplicationDate"))
                        txtNoticeDateEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("NoticeDate")), "", sqlReaderTPForms("NoticeDate"))
                        txtRuleEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("UnderRule")), "", sqlReaderTPForms("UnderRule"))
                        txtGratuityPayabletoEmployee.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityPayable")), "", sqlReaderTPForms("GratuityPayable"))
                        txtSection.Text = IIf(IsDBNull(sqlReaderTPForms("Section")), "", sqlReaderTPForms("Section"))
                        txtGratuityRecovery.Text = IIf(IsDBNull(sqlReaderTPForms("GratuityRecovery")), "", sqlReaderTPForms("GratuityRecovery"))
                        lblFiilFromSave.Visible = True
                    Else
                        lblFiilFromSave.Visible = False
                        ClearFields()
                    End If
                End While
            Else
                lblFiilFromSave.Visible = False
                ClearFields()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            sqlReaderTPForms.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Resets only the fields stored per record. Applicant name and address, employer, place and
    ''' the date are left alone, though the application date is cleared.
    ''' </summary>
    Private Sub ClearFields()
        txtApplication.Text = ""
        txtApplicationDate.Text = ""
        txtNoticeDateNominee.Text = ""
        txtRuleNominee.Text = ""
        txtGratuityPayabletoNominee.Text = ""
        txtSection.Text = ""
        txtGratuityRecovery.Text = ""
        txtNoticeDateEmployee.Text = ""
        txtRuleEmployee.Text = ""
        txtGratuityPayabletoEmployee.Text = ""
    End Sub

    ''' <summary>
    ''' The new report goes into FormToPrint, which frmPrint uses, and also into crFormT, so
    ''' PopulateFormT fills the same object that gets printed. bytePrintForm is set before frmPrint
    ''' is shown.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormT
        bytePrintForm = Print_Forms.None
        crFormT = Nothing
        crFormT = FormToPrint
        PopulateFormT()

        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes every FormT row for the current deductor and employee pair without a transaction,
    ''' then clears the stored fields and hides the loaded label.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM dbo.[FormT] " & _
                 "WHERE DeductorID=" & intDeductorId.ToString() & " AND EmployeeID=" & intEmployeeId.ToString() & ""
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        sqlReaderTPForms.Close()
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
    End Sub
End Class
