' Edits the family declaration rows kept for one employee in the
' FormFamilyDeclaration_ESIC_Details table, keyed by EmployeeID, and previews or prints them as a
' report. Load fills the employer header from the organisation form and binds the employee combo
' to a query that also returns each employee's ESICID. Picking an employee loads that employee's
' rows into grid columns 1 to 4, and saving writes the same four columns back. Save and delete
' always act on all of the employee's rows at once. The handlers share StrSql, sqlCmdTPForms and
' sqlReaderTPForms and run their commands on cnTpForms without opening it, so that connection must
' already be open.
Imports System.Data.SqlClient
Public Class frmForm1A

    ''' <summary>
    ''' Replaces the employee's stored rows with the grid contents: one command text holds a DELETE
    ''' for the selected EmployeeID followed by one INSERT per grid row, and the parameters are
    ''' collected alongside. It does nothing when no employee is selected.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If cboEmpname.SelectedIndex = -1 Then Exit Sub
            ' Because the delete runs first, rows removed from the grid also disappear from the
            ' table. With an empty grid the loop adds nothing, and the batch only clears the
            ' declaration.
            StrSql = "Delete From [FormFamilyDeclaration_ESIC_Details] Where EmployeeID=" & cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeID").ToString & ""
            Dim sqlParams As New List(Of SqlParameter)
            ' NonEmptyRowCount reaches up to the last row holding data, so a blank row between
            ' filled rows is still inserted, with empty strings.
            For i As Integer = 0 To SprDeclaration_Sheet1.NonEmptyRowCount - 1
                ' Each parameter name carries the row index to stay unique within the batch: row 0
                ' uses @Name0, @DOB0, @Relationship0 and @Residing0, and row 1 uses @Name1 and so
                ' on. EmployeeID goes into the text as a literal.
                StrSql = StrSql & vbCrLf & "Insert Into [FormFamilyDeclaration_ESIC_Details] (Name,DOB,Relationship,Residing,EmployeeID)   " & _
                "Values (@Name" & i & ",@DOB" & i & ",@Relationship" & i & ",@Residing" & _
                i & "," & cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeID").ToString & ")"
                ' The If operator turns a Nothing cell text into an empty string, so every
                ' parameter has a value. DOB is stored as the cell text as typed.
                sqlParams.Add(New SqlParameter("@Name" & i, If(SprDeclaration_Sheet1.Cells(i, 1).Text, "")))
                sqlParams.Add(New SqlParameter("@DOB" & i, If(SprDeclaration_Sheet1.Cells(i, 2).Text, "")))
                sqlParams.Add(New SqlParameter("@Relationship" & i, If(SprDeclaration_Sheet1.Cells(i, 3).Text, "")))
                sqlParams.Add(New SqlParameter("@Residing" & i, If(SprDeclaration_Sheet1.Cells(i, 4).Text, "")))
            Next
            If StrSql <> "" Then
                ' A CommandTimeout of 0 removes the time limit for the whole batch.
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms) : sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray()) : sqlCmdTPForms.CommandTimeout = 0 : sqlCmdTPForms.ExecuteNonQuery()
            End If
            ' This message appears only when the batch ran without an exception; any failure goes
            ' to LogError instead.
            MsgBox("Form Saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the form as an MDI child of frmTaxProMainForm. InitializeComponent must run first so
    ''' that the controls exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmForm1A_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' The name parts are joined with single spaces, so an empty middle name leaves two
            ' spaces between the first and last names.
            FormSettings() : txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEmployerAdd1.Text = frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & frmOrganisationIndex.txtAddress3.Text
            txtEmployerAdd2.Text = frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text
            mskDate.Text = Format(Today, "dd/MM/yyyy")
            mskDate1.Text = Format(Today, "dd/MM/yyyy")

            Dim AdapterEmpList As New SqlDataAdapter
            Dim DataSetEmpList As New DataSet
            Dim DataTableEmpList As New DataTable

            ' Lists only employees of intDeductorId. The LEFT JOIN to the ESIC details for
            ' intDeductorAssesseeNo keeps employees who have no ESIC record, and their ESICID
            ' comes back as DBNull.
            StrSql = "Select EmployeeId,AssesseeNo,FirstName+' '+MiddleName+' '+LastName As Name,FatherName,DOB,Sex,Sex, Address1,Address2,Address3,City,District,State,PINCode,PhoneNo,EMail,Branch,B.* From [EmployeeInfo] " & _
                      "LEFT JOIN  (select EmployeeID AS EID,ESICID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B On  EmployeeID=B.EID Where DeductorId=" & intDeductorId.ToString & " Order By Name"

            ' Fill creates EmpList as the data set's only table, so Tables(0) is this result.
            AdapterEmpList = New SqlDataAdapter(StrSql, cnTpForms) : AdapterEmpList.Fill(DataSetEmpList, "EmpList") : DataTableEmpList = DataSetEmpList.Tables(0)
            ' Each combo item is a row view of this table, which is why the other handlers read
            ' EmployeeID and ESICID by column name from Items(SelectedIndex).
            cboEmpname.DataSource = DataTableEmpList
            cboEmpname.DisplayMember = DataTableEmpList.Columns("Name").ColumnName

        Catch ex As Exception
            LogError(ex.Message, "frmForm1A_Load", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Restyles the form only when blnApplyColorTheme is set, borrowing background images from
    ''' controls on the frmAttaindenceRegForm instance.
    ''' </summary>
    Private Sub FormSettings()
        'On Form Load Change The Color Theme.Calling All The Properties Of The Form In The Below Statement:-
        If blnApplyColorTheme Then
            Panel2.BackColor = Color.BlueViolet

            Panel2.BackgroundImageLayout = ImageLayout.Stretch
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage

            ' The five buttons all get the same image, stretch layout and color pair.
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage : btnSave.BackgroundImageLayout = ImageLayout.Stretch : btnSave.ForeColor = Color.BlueViolet : btnSave.BackColor = Color.GhostWhite
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage : btnDelete.BackgroundImageLayout = ImageLayout.Stretch : btnDelete.ForeColor = Color.BlueViolet : btnDelete.BackColor = Color.GhostWhite
            cmdbulkPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage : cmdbulkPrint.BackgroundImageLayout = ImageLayout.Stretch : cmdbulkPrint.ForeColor = Color.BlueViolet : cmdbulkPrint.BackColor = Color.GhostWhite
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage : btnPreview.BackgroundImageLayout = ImageLayout.Stretch : btnPreview.ForeColor = Color.BlueViolet : btnPreview.BackColor = Color.GhostWhite
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage : btnClose.BackgroundImageLayout = ImageLayout.Stretch : btnClose.ForeColor = Color.BlueViolet : btnClose.BackColor = Color.GhostWhite

        End If
    End Sub

    ''' <summary>
    ''' Builds the same report as the preview button, but passes it to frmPrint instead of a viewer:
    ''' the report stays in the shared crFormFamilyDeclaration, and bytePrintForm is set before
    ''' frmPrint is shown.
    ''' </summary>
    Private Sub cmdbulkPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdbulkPrint.Click
        Try
            If (cboEmpname.SelectedIndex = -1) Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            ' Printing stops only when both conditions hold: the licence is not LIC_VER and the
            ' trial has expired. Exit Sub inside the Try still runs the Finally block, which
            ' restores the cursor.
            If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.2 Preview For - " & UCase(txtEmployerName.Text)

            crFormFamilyDeclaration = New Form3ESIC
            '.....Set Margin
            Dim boundary As New CrystalDecisions.Shared.PageMargins : boundary = crFormFamilyDeclaration.PrintOptions.PageMargins
            ' Each margin is a registry number times 56.7, rounded by CInt, so a stored 10 gives
            ' 567 and 2.5 gives 141.75, which rounds to 142. A missing or non-numeric value makes
            ' Val return 0, so that margin becomes 0.
            boundary.topMargin = CInt(Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "FormFamilyDeclaration Top Margin")) * 56.7) : boundary.leftMargin = CInt(Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "FormFamilyDeclaration Left Margin")) * 56.7)
            crFormFamilyDeclaration.PrintOptions.ApplyPageMargins(boundary)
            ' These names must match text objects in the report; SetCrText copies the current
            ' field values into them.
            SetCrText(crFormFamilyDeclaration, "txtEmployerName", txtEmployerName.Text)
            SetCrText(crFormFamilyDeclaration, "txtEmployerAdd1", txtEmployerAdd1.Text)
            SetCrText(crFormFamilyDeclaration, "txtEmployerAdd2", txtEmployerAdd2.Text)

            SetCrText(crFormFamilyDeclaration, "txtPersonName", cboEmpname.Text)
            SetCrText(crFormFamilyDeclaration, "txtInsuranceNo", txtInsuranceNo.Text)
            SetCrText(crFormFamilyDeclaration, "txtDate", mskDate.Text)
            SetCrText(crFormFamilyDeclaration, "txtEmployerCode", txtEmployerCode.Text)
            Dim intOptIntegrated As Integer : Dim strUserName, strPassword As String
            ' An AuthenticationMode of 1 selects integrated security. Any other value, including a
            ' missing one that Val reads as 0, logs on with the user name and password decrypted
            ' from the registry.
            intOptIntegrated = Val(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode"))
            strUserName = DecryptString(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName")) : strPassword = DecryptString(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password"))
            If intOptIntegrated = 1 Then
                crFormFamilyDeclaration.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                crFormFamilyDeclaration.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crFormFamilyDeclaration.DataSourceConnections(0).SetLogon(strUserName, strPassword)
            End If
            ' The report parameter AssesseeNo receives the selected row's EmployeeID.
            crFormFamilyDeclaration.SetParameterValue("AssesseeNo", cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeID"))
            bytePrintForm = Print_Forms.FormFamilyDeclaration
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "cmdPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every stored row for the selected employee without confirmation. The grid is not
    ''' cleared here and keeps its rows until the selection changes.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The declaration is the selected employee's member rows (the database patch from 9.4.0 dropped the header table and keyed the rows by EmployeeID).
        If cboEmpname.SelectedIndex = -1 Then Exit Sub
        StrSql = "DELETE dbo.[FormFamilyDeclaration_ESIC_Details] where EmployeeID=" & cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeID").ToString
        Dim cmd As New SqlCommand(StrSql, cnTpForms) : cmd.ExecuteScalar()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Repeats the bulk print setup (licence check, margins, header text, logon and parameter),
    ''' then shows the report non-modally through the crsReportViewer of a new frmRepPreview.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            If cboEmpname.SelectedIndex = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.2 Preview For - " & UCase(txtEmployerName.Text)
            crFormFamilyDeclaration = New Form3ESIC
            '.....Set Margin
            Dim boundary As New CrystalDecisions.Shared.PageMargins : boundary = crFormFamilyDeclaration.PrintOptions.PageMargins
            boundary.topMargin = CInt(Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "FormFamilyDeclaration Top Margin")) * 56.7) : boundary.leftMargin = CInt(Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "FormFamilyDeclaration Left Margin")) * 56.7)
            crFormFamilyDeclaration.PrintOptions.ApplyPageMargins(boundary)

            SetCrText(crFormFamilyDeclaration, "txtEmployerName", txtEmployerName.Text)
            SetCrText(crFormFamilyDeclaration, "txtEmployerAdd1", txtEmployerAdd1.Text)
            SetCrText(crFormFamilyDeclaration, "txtEmployerAdd2", txtEmployerAdd2.Text)

            SetCrText(crFormFamilyDeclaration, "txtPersonName", cboEmpname.Text)
            SetCrText(crFormFamilyDeclaration, "txtInsuranceNo", txtInsuranceNo.Text)
            SetCrText(crFormFamilyDeclaration, "txtDate", mskDate.Text)
            SetCrText(crFormFamilyDeclaration, "txtEmployerCode", txtEmployerCode.Text)
            Dim intOptIntegrated As Integer : Dim strUserName, strPassword As String
            intOptIntegrated = Val(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode"))
            strUserName = DecryptString(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName")) : strPassword = DecryptString(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password"))
            If intOptIntegrated = 1 Then
                crFormFamilyDeclaration.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                crFormFamilyDeclaration.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crFormFamilyDeclaration.DataSourceConnections(0).SetLogon(strUserName, strPassword)
            End If
            crFormFamilyDeclaration.SetParameterValue("AssesseeNo", cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeID"))
            frmPreview.crsReportViewer.ReportSource = crFormFamilyDeclaration
            frmPreview.Show()

        Catch ex As Exception
            LogError(ex.Message, "cmdPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid and the insurance number whenever the chosen employee changes.
    ''' </summary>
    Private Sub cboEmpname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmpname.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The clear runs before the -1 check, so losing the selection also empties the grid.
            ' Only the block covered by the non-empty row and column counts is cleared.
            SprDeclaration_Sheet1.ClearRange(0, 0, SprDeclaration_Sheet1.NonEmptyRowCount, SprDeclaration_Sheet1.NonEmptyColumnCount, True)

            If cboEmpname.SelectedIndex = -1 Then Exit Sub
            ' An employee with no ESIC record has DBNull in ESICID, which becomes an empty
            ' insurance number.
            txtInsuranceNo.Text = IIf(IsDBNull(cboEmpname.Items(cboEmpname.SelectedIndex)("ESICID")), "", cboEmpname.Items(cboEmpname.SelectedIndex)("ESICID"))
            ' Rows come back ordered by Name, so after a save and reload they appear sorted by
            ' name rather than in the order they were typed.
            StrSql = "SELECT * FROM dbo.[FormFamilyDeclaration_ESIC_Details] WHERE EmployeeID=" & cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeID").ToString & " Order By Name"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms) : sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            Dim i As Integer
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    ' The sheet grows by one row whenever a write would land on its last row,
                    ' which keeps a blank row below the data. For example, with RowCount 5 the
                    ' fifth record has i = 4, RowCount becomes 6, and row 5 stays empty.
                    If i >= SprDeclaration_Sheet1.RowCount - 1 Then SprDeclaration_Sheet1.RowCount = SprDeclaration_Sheet1.RowCount + 1
                    ' Values go to columns 1 to 4, the same columns btnSave reads; column 0 is
                    ' left untouched.
                    SprDeclaration_Sheet1.Cells(i, 1).Text = sqlReaderTPForms.Item("Name").ToString
                    SprDeclaration_Sheet1.Cells(i, 2).Text = sqlReaderTPForms.Item("DOB").ToString
                    SprDeclaration_Sheet1.Cells(i, 3).Text = sqlReaderTPForms.Item("Relationship").ToString
                    SprDeclaration_Sheet1.Cells(i, 4).Text = sqlReaderTPForms.Item("Residing").ToString
                    i = i + 1
                End While
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
            LogError(ex.Message, "cboEmpname_SelectedIndexChanged", True)
        Finally
            ' The reader is closed here as well so that the error path also releases it before the
            ' next command runs on the shared connection.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
