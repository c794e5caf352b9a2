''' <summary>
''' Collects, stores, previews and prints one record per employee in the FormI table, keyed by the
''' current deductor id and employee id. On load the combo is bound to that deductor's employees and
''' the establishment boxes are filled from frmOrganisationIndex. Choosing an employee copies
''' register details from the combo's bound row, computes the period of service, then LoadFormI
''' overlays any saved row. Save replaces the stored row inside a transaction and reloads it, while
''' delete removes it. Preview and print each build a fresh FormI and fill it through PopulateFormI,
''' and all database work goes through the shared connection cnTpForms.
''' </summary>
Public Class frmFormI
    ''' <summary>
    ''' The report object PopulateFormI writes into; preview and print replace it before each fill,
    ''' so values always go to the newest report.
    ''' </summary>
    Dim crFormI As FormI
    ''' <summary>
    ''' Set True by SaveFormI only after the transaction commits; btnSave_Click reads it to decide
    ''' whether to reload.
    ''' </summary>
    Dim blnFormISaved As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Builds a new FormI on every click, so each preview window keeps its own report; values come
    ''' from the controls, so unsaved edits appear too.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim objfrmPreview As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        objfrmPreview.Text = "Form-I Preview - " & Me.cboEmployeeName.Text
        crFormI = Nothing
        crFormI = New FormI
        PopulateFormI()
        ' The source is assigned after PopulateFormI, so the viewer opens on the already-filled
        ' report.
        objfrmPreview.crsReportViewer.ReportSource = crFormI
        objfrmPreview.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Requires crFormI to be set first; each call pairs a name in the report with text built from
    ''' the controls at that moment.
    ''' </summary>
    Private Sub PopulateFormI()
        Call SetCrText(crFormI, "txtEstablishmentName", txtEstablishmentName.Text)
        ' The three address boxes are joined with ", ", e.g. "A", "B", "C" gives "A, B, C"; empty
        ' boxes still leave their separators, as in "A, , ".
        Call SetCrText(crFormI, "txtEstablishmentAddress", txtEstablishmentAddress.Text & ", " & txtEstablishmentAddress2.Text & ", " & txtEstablishmentAddress3.Text)
        Call SetCrText(crFormI, "txtWithEffeectFrom", txtWthEffectFrom.Text)
        Call SetCrText(crFormI, "txtEmployeeName", cboEmployeeName.Text)
        Call SetCrText(crFormI, "txtEmployeeAddress1", txtEmployeeAddress.Text)
        Call SetCrText(crFormI, "txtEmployeeAddress2", txtEmployeeAddress1.Text)
        Call SetCrText(crFormI, "txtDepartment", txtDepartment.Text)
        Call SetCrText(crFormI, "txtPostWithSerialNo", txtPostWithSerialNo.Text)
        Call SetCrText(crFormI, "txtAppointmentDate", txtAppointmentDate.Text)
        ' Date and cause share one report field joined by " , ", e.g. "01/04/2020 , Retired".
        Call SetCrText(crFormI, "txtDateAndCausesOfTermination", txtTerminationDate.Text & " , " & txtCausesofTermination.Text)
        Call SetCrText(crFormI, "txtTotalPeriodOfService", txtTotalPeriodOfService.Text)
        ' Amounts get " /-" appended, so "5000" prints as "5000 /-"; an empty box prints just "
        ' /-".
        Call SetCrText(crFormI, "txtAmountOdWages", txtAmountOdWages.Text & " /-")
        Call SetCrText(crFormI, "txtAmountOfGratuityClaimed", txtAmountOfGratuityClaimed.Text & " /-")
        Call SetCrText(crFormI, "txtNatureOfDesease", txtNatureOfDesease.Text)
        Call SetCrText(crFormI, "txtEvidence", txtEvidence.Text)
        Call SetCrText(crFormI, "txtPlace", txtPlace.Text)
        Call SetCrText(crFormI, "txtDate", txtDate.Text)
    End Sub

    ''' <summary>
    ''' Centres the headings, optionally borrows theme images from frmAttaindenceRegForm, binds the
    ''' employee list, sets establishment and date defaults, then loads any saved record for the
    ''' selected employee.
    ''' </summary>
    Private Sub frmFormI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DataAdapt As System.Data.SqlClient.SqlDataAdapter
        Dim DSet As New DataSet
        Dim DTabEmpList As New DataTable

        ' Centring: x = form width / 2 - label width / 2, so an 800-wide form and a 200-wide label
        ' give x = 300.
        Label2.Location = New Point((Me.Width / 2) - (Label2.Width / 2), 5)
        Label1.Location = New Point((Me.Width / 2) - (Label1.Width / 2), 30)
        lblFiilFromSave.Location = New Point((Me.Width / 2) - (lblFiilFromSave.Width / 2), 53)
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        DataAdapt = New System.Data.SqlClient.SqlDataAdapter
        'To Populate Employee List
        StrSql = "SELECT FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),Department,Designation,Address1+' '+Address2,Address3+' '+City,JoinDate,LeavingDate,EmployeeId,City FROM [EmployeeInfo] WHERE DeductorId=" & intDeductorId.ToString & " ORDER BY FirstName"
        DataAdapt = New System.Data.SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        DataAdapt.Fill(DSet, "EmpList")
        DTabEmpList = DSet.Tables(0)

        ' Column 0 has no alias, so its generated name is read back from the table; DisplayMember
        ' is set before binding so the names show at once.
        cboEmployeeName.DisplayMember = DTabEmpList.Columns(0).ColumnName
        cboEmployeeName.DataSource = DTabEmpList
        ' Binding a non-empty table selects its first row; with no employees the index stays -1
        ' and no id is taken. Index 7 of the DataRowView is EmployeeId.
        If cboEmployeeName.SelectedIndex <> -1 Then
            intEmployeeId = CType(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(7), Integer)
        End If
        ' Defaults come from the organisation form's boxes; LoadFormI replaces them when a saved
        ' row exists.
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        ' Today in dd/MM/yyyy, e.g. "05/03/2024".
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
        If cboEmployeeName.SelectedIndex <> -1 Then Call LoadFormI(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Copies each column of the saved row into its control, turning DBNull into an empty string;
    ''' if several rows match, the last one read wins.
    ''' </summary>
    Private Sub LoadFormI(ByVal intEmpID As Integer, ByVal intDedID As Integer)
        Try

            StrSql = "SELECT * FROM  dbo.[FormI] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed first because a connection cannot open a new reader
            ' while another is open on it, unless multiple active result sets are enabled.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read()

                    intFormIAssesseeNo = CInt(sqlReaderTPForms.Item("EmployeeID"))
                    txtWthEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms.Item("WithEffectFrom")), "", sqlReaderTPForms.Item("WithEffectFrom"))
                    txtAmountOdWages.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmountOfWages")), "", sqlReaderTPForms.Item("AmountOfWages"))
                    txtAmountOfGratuityClaimed.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmountOfGratuityClaimed")), "", sqlReaderTPForms.Item("AmountOfGratuityClaimed"))
                    txtCausesofTermination.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CausesOfTermination")), "", sqlReaderTPForms.Item("CausesOfTermination"))
                    txtNatureOfDesease.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NatureOfDisease")), "", sqlReaderTPForms.Item("NatureOfDisease"))
                    cboPaymentMadeIn.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentMadeIn")), "", sqlReaderTPForms.Item("PaymentMadeIn"))
                    txtEvidence.Text = IIf(IsDBNull(sqlReaderTPForms.Item("WitnessDetails")), "", sqlReaderTPForms.Item("WitnessDetails"))

                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstablishmentName")), "", sqlReaderTPForms.Item("EstablishmentName"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress1")), "", sqlReaderTPForms.Item("EstAddress1"))
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress2")), "", sqlReaderTPForms.Item("EstAddress2"))
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress3")), "", sqlReaderTPForms.Item("EstAddress3"))
                    cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeName")), "", sqlReaderTPForms.Item("EmployeeName"))
                    txtEmployeeAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpAddress1")), "", sqlReaderTPForms.Item("EmpAddress1"))
                    txtEmployeeAddress1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpAddress2")), "", sqlReaderTPForms.Item("EmpAddress2"))
                    txtDepartment.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Department")), "", sqlReaderTPForms.Item("Department"))
                    txtPostWithSerialNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PostWithSerialNo")), "", sqlReaderTPForms.Item("PostWithSerialNo"))
                    txtAppointmentDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AppointmentDate")), "", sqlReaderTPForms.Item("AppointmentDate"))
                    txtTotalPeriodOfService.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalPeriodOfService")), "", sqlReaderTPForms.Item("TotalPeriodOfService"))
                    txtTerminationDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TerminationDate")), "", sqlReaderTPForms.Item("TerminationDate"))
                    txtDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ApplicationDate")), "", sqlReaderTPForms.Item("ApplicationDate"))
                    txtPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ApplicationPlace")), "", sqlReaderTPForms.Item("ApplicationPlace"))
                    ' Marks that the shown values came from a saved record.
                    lblFiilFromSave.Visible = True
                Loop
            Else
                ' With no saved row, the application-specific fields are cleared.
                ' Register-derived fields stay as filled; the establishment details and date are reset.
                lblFiilFromSave.Visible = False
                Call ClearFields()
                txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
                txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
                txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
                txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
                txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
            End If
        Catch ex As Exception
            ' Errors are only shown, not rethrown; Finally still closes the reader.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only after a committed save, so the fields and the saved-record label match what is
    ''' stored.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveFormI()
        If blnFormISaved Then Call LoadFormI(intEmployeeId, intDeductorId)
    End Sub
    ''' <summary>
    ''' Replaces the pair's row by delete-then-insert in one transaction; if the insert fails,
    ''' rollback restores the deleted row. This path keeps at most one row per deductor and
    ''' employee.
    ''' </summary>
    Private Sub SaveFormI()
        Dim trans As SqlClient.SqlTransaction = Nothing
        ' Reset first so any failure below leaves the flag False.
        blnFormISaved = False
        Try
            Cursor = Cursors.WaitCursor
            ' Once a transaction is open on the connection, every command on it must join that
            ' transaction; both commands below pass trans.
            trans = cnTpForms.BeginTransaction()
            StrSql = "DELETE FROM dbo.[FormI] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
            Dim CmdDel As New SqlClient.SqlCommand(StrSql, cnTpForms, trans)
            ' The delete runs through a reader that is closed at once, freeing the connection for
            ' the insert.
            Dim dread As SqlClient.SqlDataReader = CmdDel.ExecuteReader()
            dread.Close()

            StrSql = "INSERT INTO dbo.[FormI] (WithEffectFrom,AmountOfWages,AmountOfGratuityClaimed,CausesOfTermination,NatureOfDisease,PaymentMadeIn,WitnessDetails,EstablishmentName,EstAddress1,EstAddress2,EstAddress3,EmployeeName,EmpAddress1,EmpAddress2,Department,PostWithSerialNo,AppointmentDate,TotalPeriodOfService,TerminationDate,ApplicationDate,ApplicationPlace,EmployeeID,DeductorID) " & _
            " VALUES " & _
            "(@WithEffectFrom, @AmountOfWages, @AmountOfGratuityClaimed, @CausesOfTermination, " & _
            "@NatureOfDisease, @PaymentMadeIn, @WitnessDetails, @EstablishmentName, " & _
            "@EstAddress1, @EstAddress2, @EstAddress3, @EmployeeName, " & _
            "@EmpAddress1, @EmpAddress2, @Department, @PostWithSerialNo, " & _
            "@AppointmentDate, @TotalPeriodOfService, @TerminationDate, @ApplicationDate, " & _
            "@ApplicationPlace, @EmployeeID, @DeductorID)"

            Dim CmdAddNew As New SqlClient.SqlCommand(StrSql, cnTpForms, trans)
            ' Every value, the ids included, is sent as text; the server converts it to the column
            ' types, and a failed conversion lands in the Catch and rolls back.
            CmdAddNew.Parameters.AddWithValue("@WithEffectFrom", txtWthEffectFrom.Text)
            CmdAddNew.Parameters.AddWithValue("@AmountOfWages", txtAmountOdWages.Text)
            CmdAddNew.Parameters.AddWithValue("@AmountOfGratuityClaimed", txtAmountOfGratuityClaimed.Text)
            CmdAddNew.Parameters.AddWithValue("@CausesOfTermination", txtCausesofTermination.Text)
            CmdAddNew.Parameters.AddWithValue("@NatureOfDisease", txtNatureOfDesease.Text)
            CmdAddNew.Parameters.AddWithValue("@PaymentMadeIn", cboPaymentMadeIn.Text)
            CmdAddNew.Parameters.AddWithValue("@WitnessDetails", txtEvidence.Text)
            CmdAddNew.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
            CmdAddNew.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
            CmdAddNew.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
            CmdAddNew.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
            CmdAddNew.Parameters.AddWithValue("@EmployeeName", cboEmployeeName.Text)
            CmdAddNew.Parameters.AddWithValue("@EmpAddress1", txtEmployeeAddress.Text)
            CmdAddNew.Parameters.AddWithValue("@EmpAddress2", txtEmployeeAddress1.Text)
            CmdAddNew.Parameters.AddWithValue("@Department", txtDepartment.Text)
            CmdAddNew.Parameters.AddWithValue("@PostWithSerialNo", txtPostWithSerialNo.Text)
            CmdAddNew.Parameters.AddWithValue("@AppointmentDate", txtAppointmentDate.Text)
            CmdAddNew.Parameters.AddWithValue("@TotalPeriodOfService", txtTotalPeriodOfService.Text)
            CmdAddNew.Parameters.AddWithValue("@TerminationDate", txtTerminationDate.Text)
            CmdAddNew.Parameters.AddWithValue("@ApplicationDate", txtDate.Text)
            CmdAddNew.Parameters.AddWithValue("@ApplicationPlace", txtPlace.Text)
            CmdAddNew.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            CmdAddNew.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            CmdAddNew.ExecuteNonQuery()
            trans.Commit()
            ' Cleared after commit so the Catch block will not try to roll back a transaction that
            ' already committed.
            trans = Nothing
            blnFormISaved = True

            MsgBox("Data Saved", MsgBoxStyle.Information)

        Catch ex As Exception
            If trans IsNot Nothing Then
                Try
                    ' A failing rollback is ignored so the original error message is the one
                    ' shown.
                    trans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Cursor = Cursors.Default
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fires on typing as well as on selection; it only acts when a list item is selected.
    ''' </summary>
    Private Sub cboEmployeeName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        If cboEmployeeName.SelectedIndex <> -1 Then
            Call ClearFields()
            ' Indexes follow the query's column order: 3 and 4 addresses, 1 department, 2
            ' designation, 5 join date, 6 leaving date, 8 city.
            txtEmployeeAddress.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3))
            txtEmployeeAddress1.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(4))
            txtDepartment.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(1))
            txtPostWithSerialNo.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(2))
            txtAppointmentDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(5))
            ' Setting this box also fires txtTerminationDate_TextChanged, which uses the
            ' appointment date set just above.
            txtTerminationDate.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(6))
            txtPlace.Text = IIf(IsDBNull(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(8)), "", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(8))
            ' Years and Months are read straight after this call, so the shared values are taken
            ' as its result; 3 and 4 give "3 Years , 4 Month".
            Call TPFormMain.TotalPeriodOfService(txtAppointmentDate.Text, txtTerminationDate.Text)
            txtTotalPeriodOfService.Text = Years.ToString & " Years" & " , " & Months.ToString & " Month"
            ' The id is updated before LoadFormI, so later save and delete target this employee.
            intEmployeeId = CType(cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(7), Integer)
            Call LoadFormI(intEmployeeId, intDeductorId)
            cboEmployeeName.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Clears only the fields entered for this record; register details and establishment fields
    ''' are left as they are.
    ''' </summary>
    Private Sub ClearFields()
        txtWthEffectFrom.Text = ""
        txtAmountOdWages.Text = ""
        txtAmountOfGratuityClaimed.Text = ""
        txtCausesofTermination.Text = ""
        txtNatureOfDesease.Text = ""
        cboPaymentMadeIn.Text = ""
        txtEvidence.Text = ""
        cboEmployeeName.SelectedIndex = cboEmployeeName.SelectedIndex
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' FormToPrint and crFormI end up as the same new object, so PopulateFormI fills exactly what
    ''' frmPrint prints; the assignment must come before the fill.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        FormToPrint = New FormI
        bytePrintForm = Print_Forms.None
        crFormI = Nothing
        crFormI = FormToPrint
        Call PopulateFormI()
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes the saved row for the current pair without a transaction, then clears the entered
    ''' fields and hides the saved-record label; register fields stay filled.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        StrSql = "DELETE FROM dbo.[FormI] WHERE DeductorID=" & intDeductorId.ToString & " AND EmployeeID=" & intEmployeeId.ToString & ""
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()

        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        sqlReaderTPForms.Close()
        Call ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        cboEmployeeName.Focus()
    End Sub

    ''' <summary>
    ''' Recomputes the service period whenever the termination date changes, including when code
    ''' sets it during employee selection or LoadFormI.
    ''' </summary>
    Private Sub txtTerminationDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTerminationDate.TextChanged
        Call TPFormMain.TotalPeriodOfService(txtAppointmentDate.Text, txtTerminationDate.Text)
        txtTotalPeriodOfService.Text = Years.ToString & " Years" & " , " & Months.ToString & " Month"
    End Sub

End Class
