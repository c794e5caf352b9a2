Imports System.Data.SqlClient

''' <summary>
''' Form S: the notice to the employer to pay the gratuity the controlling authority directed.
''' One row per employer (DeductorID) and employee (EmployeeID) is kept in dbo.[FormS]; saving
''' replaces it. Preview and Print copy the fields into the FormS report's text objects.
''' </summary>
Public Class frmFormS
    ''' <summary>
    ''' The report object PopulateFormS writes into; Preview and Print each assign a new one before
    ''' calling it, so it never carries text from an earlier run.
    ''' </summary>
    Dim crFormS As FormS
    ''' <summary>
    ''' Set by SaveFormS and read right after it by btnSave_Click, which reloads the row only when
    ''' the save went through.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Each preview gets its own report object and window, so an open preview keeps the values it
    ''' was made with while the fields are edited further.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmRepPrv As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmRepPrv.Text = "Form-S Preview - " & cboApplicantName.Text
        crFormS = New FormS
        ' PopulateFormS fills crFormS, so the new report must be assigned first; the viewer then
        ' shows the fields as they are on screen, saved or not.
        PopulateFormS()
        frmRepPrv.crsReportViewer.ReportSource = crFormS
        frmRepPrv.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the on-screen text, unsaved edits included, into the report's text objects by name;
    ''' each quoted name refers to a text object in the FormS report.
    ''' </summary>
    Private Sub PopulateFormS()
        SetCrText(crFormS, "txtApplicantName", cboApplicantName.Text)
        SetCrText(crFormS, "txtNamePrefix1", cboNamePrefix1.Text)
        SetCrText(crFormS, "txtNoticeGivenDate", mskNoticeGivenDate.Text)
        SetCrText(crFormS, "txtMakePayment", txtMakePayment.Text)
        SetCrText(crFormS, "txtAmountPaid", txtAmountPaid.Text)
        SetCrText(crFormS, "txtAmountDirectToPay", txtAmountDirectToPay.Text)
        SetCrText(crFormS, "txtSealDay", txtSealDay.Text)
        SetCrText(crFormS, "txtSealMonth", cboSealMonth.Text)
        SetCrText(crFormS, "txtSealYear", txtSealYear.Text)
        SetCrText(crFormS, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crFormS, "txtEmployerAddress", txtEmployerAddress.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFormS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reposition the Title Label according to the width of Screen
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        ' Each label is placed at half the form width minus half its own width: a form 800 wide
        ' and a label 200 wide give x = 300.
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        lblFiilFromSave.Location = New System.Drawing.Point(Me.Width / 2 - lblFiilFromSave.Width / 2, 52)

        'Color Theme Properites-----------------
        If blnApplyColorTheme = True Then
            ' The themed images are taken from controls of frmAttaindenceRegForm, so this form
            ' shows the same backgrounds as that one.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' The employee list: name, two address lines and EmployeeId, as Form M loads it.
        Dim dtEmp As New DataTable
        ' Column 0 is the display name and column 3 the EmployeeId that
        ' cboApplicantName_SelectedIndexChanged reads by position; IsNull turns a missing middle
        ' or last name into an empty string, which leaves an extra space in the name.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'')," & _
                  "Address1+' '+Address2,Address3+' '+City,EmployeeId From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName"
        Dim sqlDaEmp As New SqlDataAdapter(StrSql, cnTpForms)
        sqlDaEmp.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        sqlDaEmp.Fill(dtEmp)
        ' DisplayMember is set before binding, so the first item appears with its name as soon as
        ' DataSource is assigned.
        cboApplicantName.DisplayMember = dtEmp.Columns(0).ColumnName
        ' Binding selects the first employee, which fills the fields through SelectedIndexChanged.
        cboApplicantName.DataSource = dtEmp
    End Sub

    ''' <summary>
    ''' Puts the defaults for the selected employee: employer details from frmOrganisationIndex,
    ''' "Shri" as the name prefix, today's date as the notice and seal date; every other field is
    ''' emptied.
    ''' </summary>
    Private Sub ClearFields()
        cboNamePrefix1.Text = "Shri"
        ' Written as dd/MM/yyyy, so day and month keep two digits each: the 5th of March starts as
        ' 05/03.
        mskNoticeGivenDate.Text = Format(DateTime.Today, "dd/MM/yyyy")
        txtMakePayment.Text = ""
        txtAmountPaid.Text = ""
        txtAmountDirectToPay.Text = ""
        txtSealDay.Text = Format(DateTime.Today, "dd")
        ' MonthName gives the full month name in the current culture, e.g. month 3 gives March in
        ' English, so the seal month is kept as text, not a number.
        cboSealMonth.Text = MonthName(DateTime.Today.Month)
        txtSealYear.Text = DateTime.Today.Year.ToString
        ' Employer details come from the organisation open in frmOrganisationIndex; an empty
        ' middle name leaves two spaces between first and last name.
        txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEmployerAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text & ", " & frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
    End Sub

    Private Sub cboApplicantName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicantName.SelectedIndexChanged
        ' SelectedIndex is -1 when the employee list is empty, and the Items lookup below would
        ' fail on it.
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        ' Column 3 of the bound row is EmployeeId; it goes into the shared intEmployeeId, which
        ' save and delete use as the key.
        intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(3)
        ' Defaults go in first, so an employee with no saved row does not keep the previous
        ' employee's values; LoadFormS overwrites them when a row exists.
        ClearFields()
        LoadFormS(intEmployeeId, intDeductorId)
    End Sub

    Private Sub LoadFormS(ByVal intEmpId As Integer, ByVal intDedID As Integer)
        Try
            StrSql = "SELECT * FROM dbo.[FormS] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDedID)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmpId)
            ' The reader is a shared field; any earlier open reader is closed first because
            ' SqlClient allows only one open reader per connection unless MARS is on.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The nchar columns come back padded, so every value is trimmed.
            If sqlReaderTPForms.Read Then
                cboNamePrefix1.Text = Trim(sqlReaderTPForms("NamePrefix1").ToString)
                mskNoticeGivenDate.Text = Trim(sqlReaderTPForms("NoticeGivenDate").ToString)
                txtMakePayment.Text = Trim(sqlReaderTPForms("MakePayment").ToString)
                txtAmountPaid.Text = Trim(sqlReaderTPForms("AmountPaid").ToString)
                txtAmountDirectToPay.Text = Trim(sqlReaderTPForms("AmountDirectToPay").ToString)
                txtSealDay.Text = Trim(sqlReaderTPForms("SealDay").ToString)
                cboSealMonth.Text = Trim(sqlReaderTPForms("SealMonth").ToString)
                txtSealYear.Text = Trim(sqlReaderTPForms("SealYear").ToString)
                txtEmployerName.Text = Trim(sqlReaderTPForms("EmployerName").ToString)
                txtEmployerAddress.Text = Trim(sqlReaderTPForms("EmployerAddress").ToString)
                ' The label tells the user the fields came from a saved Form S rather than from
                ' the defaults.
                lblFiilFromSave.Visible = True
            Else
                lblFiilFromSave.Visible = False
            End If
        Catch ex As Exception
            ' On error the fields keep the defaults from ClearFields and the label keeps its
            ' previous state.
            LogError(ex.Message, "LoadFormS", True)
        Finally
            ' Closing here frees the connection for the next command even when reading failed.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Without a selected employee there is no EmployeeID to key the row on.
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        SaveFormS()
        ' Reloading shows the stored, trimmed values and turns on the saved label; after a failure
        ' the user's input is left as typed.
        If Not blnSaveFailed Then LoadFormS(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Deletes the saved row of this employer and employee and inserts the fields, in one batch.
    ''' </summary>
    Private Sub SaveFormS()
        Dim sqlCmdFormS As SqlCommand
        Dim sqlTran As SqlTransaction = Nothing
        ' Cleared on each call so a failure from an earlier save does not block the reload after
        ' this one.
        blnSaveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Delete and insert share one command and the transaction below, so if the insert
            ' fails the rollback also brings back the deleted row.
            StrSql = "DELETE FROM dbo.[FormS] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
            StrSql &= vbCrLf & "INSERT INTO dbo.[FormS] "
            StrSql &= "(ApplicantName,NamePrefix1,NoticeGivenDate,MakePayment,AmountPaid,AmountDirectToPay,SealDay,SealMonth,SealYear,EmployerName,EmployerAddress,DeductorID,EmployeeID) "
            StrSql &= "VALUES (@ApplicantName,@NamePrefix1,@NoticeGivenDate,@MakePayment,@AmountPaid,@AmountDirectToPay,@SealDay,@SealMonth,@SealYear,@EmployerName,@EmployerAddress,@DeductorID,@EmployeeID)"
            ' BeginTransaction needs cnTpForms to be open already; it is not opened here.
            sqlTran = cnTpForms.BeginTransaction()
            sqlCmdFormS = New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' The applicant name is stored as its display text, while the row is found only by
            ' DeductorID and EmployeeID.
            sqlCmdFormS.Parameters.AddWithValue("@ApplicantName", cboApplicantName.Text)
            sqlCmdFormS.Parameters.AddWithValue("@NamePrefix1", cboNamePrefix1.Text)
            sqlCmdFormS.Parameters.AddWithValue("@NoticeGivenDate", mskNoticeGivenDate.Text)
            sqlCmdFormS.Parameters.AddWithValue("@MakePayment", txtMakePayment.Text)
            sqlCmdFormS.Parameters.AddWithValue("@AmountPaid", txtAmountPaid.Text)
            sqlCmdFormS.Parameters.AddWithValue("@AmountDirectToPay", txtAmountDirectToPay.Text)
            sqlCmdFormS.Parameters.AddWithValue("@SealDay", txtSealDay.Text)
            sqlCmdFormS.Parameters.AddWithValue("@SealMonth", cboSealMonth.Text)
            sqlCmdFormS.Parameters.AddWithValue("@SealYear", txtSealYear.Text)
            sqlCmdFormS.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
            sqlCmdFormS.Parameters.AddWithValue("@EmployerAddress", txtEmployerAddress.Text)
            sqlCmdFormS.Parameters.AddWithValue("@DeductorID", intDeductorId)
            sqlCmdFormS.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdFormS.ExecuteNonQuery()
            sqlTran.Commit()

            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            blnSaveFailed = True
            ' A transaction the server has already ended has no Connection, and calling Rollback
            ' on it would throw inside the handler.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            LogError(ex.Message, "SaveFormS", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' A fresh report each time, so no text from a previous print survives.
        FormToPrint = New FormS
        bytePrintForm = Print_Forms.None

        ' crFormS and FormToPrint refer to one object, so the report frmPrint prints is the one filled here.
        crFormS = FormToPrint
        PopulateFormS()

        ' frmPrint is shown only after PopulateFormS, so the report it receives is already filled.
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If cboApplicantName.SelectedIndex = -1 Then Exit Sub
        ' Deletes only the saved row; the fields go back to their defaults.
        StrSql = "DELETE FROM dbo.[FormS] WHERE DeductorID=@DeductorID AND EmployeeID=@EmployeeID"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        ' Deleting when no row is saved affects zero rows and is not an error.
        sqlCmdTPForms.ExecuteNonQuery()

        ClearFields()
        ' Hidden because no saved row remains for this employee.
        lblFiilFromSave.Visible = False
        MsgBox("Data Deleted")
        cboApplicantName.Focus()
    End Sub
End Class
