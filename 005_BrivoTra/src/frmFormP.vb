Imports System.Data.SqlClient

''' <summary>
''' Form P: the controlling authority's summons to appear and to produce documents in a gratuity claim.
''' One row per employer (DeductorID) and employee (EmployeeID) is kept in dbo.[FormP]; saving
''' replaces it. Preview and Print copy the fields into the FormP report's text objects.
''' </summary>
Public Class frmFormP
    ''' <summary>
    ''' Report the text objects are written to. Preview creates a new FormP, and Print points this
    ''' at FormToPrint, so PopulateFormP writes into whichever was assigned last.
    ''' </summary>
    Dim crFormP As FormP
    ''' <summary>
    ''' SaveFormP resets this to False on entry and sets it True on any exception. btnSave_Click
    ''' reloads the stored row only when it is still False.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Makes a new FormP report each time, so unsaved edits appear in the preview; the window title
    ''' uses the selected employee's name.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmRepPrv As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmRepPrv.Text = "Form-P Preview - " & cboClaimForGratuityBy.Text
        crFormP = New FormP
        PopulateFormP()
        frmRepPrv.crsReportViewer.ReportSource = crFormP
        frmRepPrv.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The employee's display name goes into txtClaimForGratuityBy; the other text objects take
    ''' their fields unchanged, combo boxes as displayed text. crFormP must be assigned before this
    ''' runs.
    ''' </summary>
    Private Sub PopulateFormP()
        SetCrText(crFormP, "txtClaimForGratuityBy", cboClaimForGratuityBy.Text)
        SetCrText(crFormP, "txtName", txtName.Text)
        SetCrText(crFormP, "txtAddress", txtAddress.Text)
        SetCrText(crFormP, "txtOnBehalfOf", txtOnBehalfOf.Text)
        SetCrText(crFormP, "txtClaimForGratuityFrom", txtClaimForGratuityFrom.Text)
        SetCrText(crFormP, "txtAppearingDay", txtAppearingDay.Text)
        SetCrText(crFormP, "txtAppearingMonth", cboAppearingMonth.Text)
        SetCrText(crFormP, "txtAppearingYear", txtAppearingYear.Text)
        SetCrText(crFormP, "txtAppearingTime", txtAppearingTime.Text)
        SetCrText(crFormP, "txtAppearingSession", cboAppearingSession.Text)
        SetCrText(crFormP, "txtListOfDocuments", txtListOfDocuments.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reposition the Title Label according to the width of Screen
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' The stored-row label is centred under the titles at y = 52. LoadFormP decides whether it
        ' is visible.
        lblFiilFromSave.Location = New System.Drawing.Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 52)

        'Color Theme Properites-----------------
        If blnApplyColorTheme = True Then
            ' The theme images come from controls on frmAttaindenceRegForm, not from resources of
            ' this form.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' The employee list: name, two address lines and EmployeeId, as Form M loads it.
        Dim dtEmp As New DataTable
        ' EmployeeId must stay the fourth column, because the selection handler reads index 3.
        ' Column 0 is the display name.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," & _
                  "Address1+' '+Address2,Address3+' '+City,EmployeeId From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName"
        Dim sqlDaEmp As New SqlDataAdapter(StrSql, cnTpForms)
        sqlDaEmp.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        sqlDaEmp.Fill(dtEmp)
        ' The name column is unnamed in the query, so DisplayMember takes the name Fill gave it.
        cboClaimForGratuityBy.DisplayMember = dtEmp.Columns(0).ColumnName
        ' Binding selects the first employee, which fills the fields through SelectedIndexChanged.
        cboClaimForGratuityBy.DataSource = dtEmp
    End Sub

    ''' <summary>
    ''' Puts the defaults for the selected employee: the organisation's name and address from
    ''' frmOrganisationIndex; every other field is emptied.
    ''' </summary>
    Private Sub ClearFields()
        ' The name, address, on-behalf-of and claim-from fields all default to the organisation
        ' from frmOrganisationIndex. The address joins two address lines, city and state with ",
        ' ".
        txtName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text & ", " & frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        txtOnBehalfOf.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtClaimForGratuityFrom.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtAppearingDay.Text = ""
        ' SelectedIndex -1 leaves the month and session lists with nothing picked.
        cboAppearingMonth.SelectedIndex = -1
        txtAppearingYear.Text = ""
        txtAppearingTime.Text = ""
        cboAppearingSession.SelectedIndex = -1
        ' The documents list starts empty for each newly selected employee unless a stored row
        ' fills it.
        txtListOfDocuments.Text = ""
    End Sub

    ''' <summary>
    ''' Fires on every selection, including the first one made when Load binds the DataSource.
    ''' </summary>
    Private Sub cboClaimForGratuityBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClaimForGratuityBy.SelectedIndexChanged
        If cboClaimForGratuityBy.SelectedIndex = -1 Then Exit Sub
        ' EmployeeId is read from column 3 of the selected row into the shared intEmployeeId,
        ' which Save and Delete use afterwards.
        intEmployeeId = cboClaimForGratuityBy.Items(cboClaimForGratuityBy.SelectedIndex)(3)
        ' Defaults are put first and LoadFormP then overwrites them from any stored row. Reversing
        ' the two calls would hide saved values.
        ClearFields()
        LoadFormP(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Loads the stored row of this employer and employee. ClaimForGratuityBy is not read back, so
    ''' the employee shown is always the one selected in the list.
    ''' </summary>
    Private Sub LoadFormP(ByVal intEmpId As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM dbo.[FormP] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDedID)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmpId)
            ' A reader left open on the shared connection would make the next ExecuteReader fail,
            ' so it is closed first.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The nchar columns come back padded, so every value is trimmed.
            If sqlReaderTPForms.Read Then
                txtName.Text = Trim(sqlReaderTPForms("Name").ToString)
                txtAddress.Text = Trim(sqlReaderTPForms("Address").ToString)
                txtOnBehalfOf.Text = Trim(sqlReaderTPForms("OnBehalfOf").ToString)
                txtClaimForGratuityFrom.Text = Trim(sqlReaderTPForms("ClaimForGratuityFrom").ToString)
                txtAppearingDay.Text = Trim(sqlReaderTPForms("AppearingDay").ToString)
                cboAppearingMonth.Text = Trim(sqlReaderTPForms("AppearingMonth").ToString)
                txtAppearingYear.Text = Trim(sqlReaderTPForms("AppearingYear").ToString)
                txtAppearingTime.Text = Trim(sqlReaderTPForms("AppearingTime").ToString)
                cboAppearingSession.Text = Trim(sqlReaderTPForms("AppearingSession").ToString)
                txtListOfDocuments.Text = Trim(sqlReaderTPForms("ListOfDocuments").ToString)
                ' Visible only when a stored row was found for this employer and employee.
                lblFiilFromSave.Visible = True
            Else
                lblFiilFromSave.Visible = False
            End If
        Catch ex As Exception
            ' A failed read is logged, and the fields keep whatever was set before the exception,
            ' mostly the defaults.
            LogError(ex.Message, "LoadFormP", True)
        Finally
            ' Closing in Finally frees the connection even when reading a column throws.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Saving needs a selected employee so that intEmployeeId matches a row of the list.
        If cboClaimForGratuityBy.SelectedIndex = -1 Then Exit Sub
        SaveFormP()
        ' After a successful save, reloading shows the stored, trimmed values and turns on the
        ' stored-row label.
        If Not blnSaveFailed Then LoadFormP(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Deletes the saved row of this employer and employee and inserts the fields, in one batch.
    ''' </summary>
    Private Sub SaveFormP()
        Dim sqlCmdFormP As SqlCommand
        Dim sqlTran As SqlTransaction = Nothing
        blnSaveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Delete-then-insert in one batch keeps at most one row per employer and employee,
            ' however often the user saves.
            StrSql = "DELETE FROM dbo.[FormP] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            StrSql &= vbCrLf & "INSERT INTO dbo.[FormP] "
            StrSql &= "(ClaimForGratuityBy,Name,Address,OnBehalfOf,ClaimForGratuityFrom,AppearingDay,AppearingMonth,AppearingYear,AppearingTime,AppearingSession,ListOfDocuments,DeductorID,EmployeeID) "
            StrSql &= "VALUES (@ClaimForGratuityBy,@Name,@Address,@OnBehalfOf,@ClaimForGratuityFrom,@AppearingDay,@AppearingMonth,@AppearingYear,@AppearingTime,@AppearingSession,@ListOfDocuments,@DeductorID,@EmployeeID)"
            ' Inside the transaction the delete cannot take effect without the insert; a failure
            ' rolls both back.
            sqlTran = cnTpForms.BeginTransaction()
            ' The command must carry sqlTran, because cnTpForms has an open local transaction.
            sqlCmdFormP = New SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlCmdFormP.Parameters.AddWithValue("@ClaimForGratuityBy", cboClaimForGratuityBy.Text)
            sqlCmdFormP.Parameters.AddWithValue("@Name", txtName.Text)
            sqlCmdFormP.Parameters.AddWithValue("@Address", txtAddress.Text)
            sqlCmdFormP.Parameters.AddWithValue("@OnBehalfOf", txtOnBehalfOf.Text)
            sqlCmdFormP.Parameters.AddWithValue("@ClaimForGratuityFrom", txtClaimForGratuityFrom.Text)
            sqlCmdFormP.Parameters.AddWithValue("@AppearingDay", txtAppearingDay.Text)
            sqlCmdFormP.Parameters.AddWithValue("@AppearingMonth", cboAppearingMonth.Text)
            sqlCmdFormP.Parameters.AddWithValue("@AppearingYear", txtAppearingYear.Text)
            sqlCmdFormP.Parameters.AddWithValue("@AppearingTime", txtAppearingTime.Text)
            sqlCmdFormP.Parameters.AddWithValue("@AppearingSession", cboAppearingSession.Text)
            sqlCmdFormP.Parameters.AddWithValue("@ListOfDocuments", txtListOfDocuments.Text)
            ' The key values are written into the new row, so LoadFormP will find it.
            sqlCmdFormP.Parameters.AddWithValue("@DeductorID", intDeductorId)
            sqlCmdFormP.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdFormP.ExecuteNonQuery()
            sqlTran.Commit()

            ' Reached only after Commit, so "Data Saved" means both statements took effect.
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            blnSaveFailed = True
            ' Rolls back only a transaction that is still open. After Commit its Connection is
            ' Nothing, so a later failure does not try to roll back again.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            LogError(ex.Message, "SaveFormP", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' A new FormP is made for each print and stored in the shared FormToPrint for frmPrint.
        FormToPrint = New FormP
        bytePrintForm = Print_Forms.None

        ' crFormP and FormToPrint refer to one object, so the report frmPrint prints is the one filled here.
        crFormP = FormToPrint
        PopulateFormP()

        ' frmPrint is shown only after the report has been filled.
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Nothing is deleted when no employee is selected.
        If cboClaimForGratuityBy.SelectedIndex = -1 Then Exit Sub
        ' Deletes only the saved row; the fields go back to their defaults.
        StrSql = "DELETE FROM dbo.[FormP] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        ' Deletes only this employer and employee's stored row in dbo.[FormP].
        sqlCmdTPForms.ExecuteNonQuery()

        ' The fields return to the organisation defaults, matching a selection that has no stored
        ' row.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Data Deleted")
        cboClaimForGratuityBy.Focus()
    End Sub
End Class
