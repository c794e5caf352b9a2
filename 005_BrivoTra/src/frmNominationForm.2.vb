' Shows and edits an employee's nomination details. The load fills the employer name and address,
' binds the employee list and then selects the first employee itself. Choosing an employee copies
' that list row's personal fields into the text boxes, clears the three grids and calls
' LoadEmployeeNomineeDetails, which overwrites the fields and fills the grids from four saved
' tables keyed on intEmpIDNo and intEmpAssesseeNo. Text and grid edits, and rows added or removed
' through the grid menu, set four shared change flags, which each load of saved details resets.
' blnFormLoadInprogress keeps the selection handler from running while the list is being bound.
Partial Public Class frmNominationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from the start of the load until the employee list is bound, so selection events raised
    ''' by the binding are ignored; the load clears it before its own call to the handler and again
    ''' on exit.
    ''' </summary>
    Dim blnFormLoadInprogress As Boolean

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    ''' <summary>
    ''' Reads four tables in turn through the shared command, reader and connection fields, each
    ''' query keyed on the ids the selection handler set. Each reader is closed before the next
    ''' ExecuteReader, since a SqlConnection without multiple active result sets allows only one
    ''' open reader. Where a table has no row for the employee, the fields and grids keep what the
    ''' selection handler put there.
    ''' </summary>
    Private Sub LoadEmployeeNomineeDetails()
        Try
            ' Both keys are integers, concatenated as digits; an employee with no assessee number
            ' arrives here as -1.
            StrSql = "Select * From [Employee Nominee Basic Details] Where EmployeeId=" & intEmpIDNo.ToString() & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString() & ""

            sqlCmdTPForms = New SqlClient.SqlCommand
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Each row found overwrites the same boxes, so with several rows for one employee the
            ' last one read wins.
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read = True
                    txtFatherName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeFathername")) = True, "", sqlReaderTPForms.Item("EmployeeFathername"))
                    txtDOB.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpDOB")) = True, "", sqlReaderTPForms.Item("EmpDOB"))
                    cboSex.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpSex")) = True, "", sqlReaderTPForms.Item("EmpSex"))
                    cboMarritalStatus.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpmarritalStatus")) = True, "", sqlReaderTPForms.Item("EmpmarritalStatus"))
                    txtAccountNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpAccountNo")) = True, "", sqlReaderTPForms.Item("EmpAccountNo"))
                    txtPAddr1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Paddr1")) = True, "", sqlReaderTPForms.Item("Paddr1"))
                    txtPAddr2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Paddr2")) = True, "", sqlReaderTPForms.Item("Paddr2"))
                    txtTAddr1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Taddr1")) = True, "", sqlReaderTPForms.Item("Taddr1"))
                    txtTAddr2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Taddr2")) = True, "", sqlReaderTPForms.Item("Taddr2"))
                    txtJoiningDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("JoingDate")) = True, "", sqlReaderTPForms.Item("JoingDate"))
                    mskEPSDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EPSDate")) = True, "", sqlReaderTPForms.Item("EPSDate"))
                    txtVerificationEmployerName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("VerificationName")) = True, "", sqlReaderTPForms.Item("VerificationName"))
                    mskVerificationDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Verificationdate")) = True, "", sqlReaderTPForms.Item("Verificationdate"))
                    txtVerificationPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("verificationPlace")) = True, "", sqlReaderTPForms.Item("verificationPlace"))
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerDesignation")) = True, "", sqlReaderTPForms.Item("EmployerDesignation"))
                    ' The saved employer name and address replace what the load took from the
                    ' organisation form.
                    txtFactoryName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerName")) = True, "", sqlReaderTPForms.Item("EmployerName"))
                    txtEstTAddr1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerAddr1")) = True, "", sqlReaderTPForms.Item("EmployerAddr1"))
                    txtEsttAddr2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerAddr2")) = True, "", sqlReaderTPForms.Item("EmployerAddr2"))
                Loop
            End If
            sqlReaderTPForms.Close()

            StrSql = "Select * From [Employee EPF Details] Where EmployeeID=" & intEmpIDNo.ToString() & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString() & ""

            sqlCmdTPForms = New SqlClient.SqlCommand
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' One counter serves all three grids and is reset to 0 before each is filled.
            Dim intRowCount As Integer
            If sqlReaderTPForms.HasRows = True Then
                intRowCount = 0
                Do While sqlReaderTPForms.Read = True
                    sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeName")) = True, "", sqlReaderTPForms.Item("NomineeName"))
                    sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeAddr")) = True, "", sqlReaderTPForms.Item("NomineeAddr"))
                    sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeRelationShip")) = True, "", sqlReaderTPForms.Item("NomineeRelationShip"))
                    sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeDOB")) = True, "", sqlReaderTPForms.Item("NomineeDOB"))
                    ' The share is written as a number: NULL gives 0, and Val keeps only the
                    ' leading numeric part, so text that does not start with a number also gives
                    ' 0.
                    sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text = If(IsDBNull(sqlReaderTPForms.Item("NomineeShare")) = True, 0, Val(sqlReaderTPForms.Item("NomineeShare")))
                    sprEPFNominee_Sheet1.Cells(intRowCount, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MinorDetails")) = True, "", sqlReaderTPForms.Item("MinorDetails"))
                    intRowCount = intRowCount + 1
                    ' Keeps the next row to write short of the grid's last row by inserting a row
                    ' at the counter. With 5 rows, the fourth record makes the counter 4, which is
                    ' at least 5 - 1, so a row goes in at index 4 and the grid grows to 6.
                    If intRowCount >= sprEPFNominee_Sheet1.RowCount - 1 Then
                        sprEPFNominee_Sheet1.AddRows(intRowCount, 1)
                    End If
                Loop
            End If
            sqlReaderTPForms.Close()

            StrSql = "Select * From [Employee EPS Details] Where EmployeeID=" & intEmpIDNo.ToString() & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString() & ""

            sqlCmdTPForms = New SqlClient.SqlCommand
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                intRowCount = 0
                Do While sqlReaderTPForms.Read = True
                    sprEPSFamilyMember_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("FamilyMemberName")) = True, "", sqlReaderTPForms.Item("FamilyMemberName"))
                    sprEPSFamilyMember_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("FamilyMemberAddr")) = True, "", sqlReaderTPForms.Item("FamilyMemberAddr"))
                    sprEPSFamilyMember_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("FamilyMemberDOB")) = True, "", sqlReaderTPForms.Item("FamilyMemberDOB"))
                    sprEPSFamilyMember_Sheet1.Cells(intRowCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Relationship")) = True, "", sqlReaderTPForms.Item("Relationship"))
                    intRowCount = intRowCount + 1
                    ' Same growth rule as the EPF grid.
                    If intRowCount >= sprEPSFamilyMember_Sheet1.RowCount - 1 Then
                        sprEPSFamilyMember_Sheet1.AddRows(intRowCount, 1)
                    End If
                Loop
            End If
            sqlReaderTPForms.Close()

            StrSql = "Select * From [Employee Monthly Pension Nominee Details] Where EmployeeID=" & intEmpIDNo.ToString() & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString() & ""

            sqlCmdTPForms = New SqlClient.SqlCommand
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                intRowCount = 0
                Do While sqlReaderTPForms.Read = True
                    sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeName")) = True, "", sqlReaderTPForms.Item("NomineeName"))
                    sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DOb")) = True, "", sqlReaderTPForms.Item("DOb"))
                    sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RelationShip")) = True, "", sqlReaderTPForms.Item("RelationShip"))
                    intRowCount = intRowCount + 1
                    If intRowCount >= sprMonthlyPensionNominee_Sheet1.RowCount - 1 Then
                        sprMonthlyPensionNominee_Sheet1.AddRows(intRowCount, 1)
                    End If
                Loop
            End If

        Catch ex As Exception
            ' A failure in any query is logged and the remaining tables are skipped; the boxes and
            ' grids keep whatever was written before it.
            Errors.LogError(ex.Message, "LoadEmployeeNomineeDetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The Try leaves the monthly pension reader open, and an exception can leave any of
            ' the others open; whichever is current is closed here.
            If (sqlReaderTPForms Is Nothing) = False Then
                sqlReaderTPForms.Close()
            End If
            ' The text assignments above raise the TextChanged handler, which sets blnFormChange;
            ' resetting all four flags here makes freshly loaded data count as unchanged, even
            ' after a failed load.
            blnFormChange = False
            blnEPFNomineeChanges = False
            blnEPFFamilyChange = False
            blnEMPPensionMemberChange = False
        End Try
    End Sub

    Private Sub frmNominationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors jump to Err_Handler, which logs and resumes at Exit_Handler, so the clean-up
        ' below runs on both success and failure.
        On Error GoTo Err_Handler

        Cursor = Cursors.WaitCursor
        If blnApplyColorTheme = True Then
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Set before the list is bound, because assigning DataSource raises cboEmpName's
        ' SelectedIndexChanged.
        blnFormLoadInprogress = True
        Panel2.BackColor = Color.Transparent
        ' Joined with single spaces, so an empty middle name leaves two spaces between the others.
        ' A saved basic-details row later replaces this.
        txtFactoryName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        ' The second address line is appended after a comma only when the first is present: "A"
        ' and "B" give "A,B", while an empty first line drops the second. Lines three and four
        ' pair up the same way for txtEsttAddr2.
        If frmOrganisationIndex.txtAddress1.Text <> vbNullString Then
            txtEstTAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            If frmOrganisationIndex.txtAddress2.Text <> vbNullString Then
                txtEstTAddr1.Text = txtEstTAddr1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            End If
        End If
        If frmOrganisationIndex.txtAddress3.Text <> vbNullString Then
            txtEsttAddr2.Text = frmOrganisationIndex.txtAddress3.Text
            If frmOrganisationIndex.txtAddress4.Text <> vbNullString Then
                txtEsttAddr2.Text = txtEsttAddr2.Text & "," & frmOrganisationIndex.txtAddress4.Text
            End If
        End If
        Dim sqlDa As New SqlClient.SqlDataAdapter
        Dim dSet As New DataSet
        Dim dTable As New DataTable

        ' Lists every employee of the deductor with a non-zero id, sorted by first name. The LEFT
        ' JOIN keeps employees without a PF account, whose PFAccountNo is then NULL; because the
        ' subquery is DISTINCT on id and account number, an employee with two different account
        ' numbers appears twice. Only the middle name is wrapped in ISNULL, so under SQL Server's
        ' default settings a NULL first or last name makes the whole display name NULL.
        StrSql = "Select A.EmployeeId,A.FirstName + ' ' + ISNULL(A.MiddleName,'') + ' ' + A.LastName ,A.FatherName,A.DOB, A.Sex,A.JoinDate,A.ResidentialAddress1 ,A.ResidentialAddress2 ,A.Address1 ,A.Address2 ,A.AssesseeNo ,B.* From [EmployeeInfo] A LEFT JOIN (Select Distinct EmployeeID AS PFID ,PFAccountNo From [Employee PFVPF Details] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & ") B On A.EmployeeId=B.PFID Where A.DeductorId=" & intDeductorId.ToString & " And  A.EmployeeId Is Not Null And A.EmployeeId <> 0 Order By A.FirstName"
        sqlDa = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sqlDa.Fill(dSet, "EmployeeList")
        dTable = dSet.Tables("EmployeeList")
        cboEmpName.DataSource = dTable
        ' The display name is an expression with no alias, so its column is found by position:
        ' index 1, right after EmployeeId.
        cboEmpName.DisplayMember = dTable.Columns(1).ColumnName
        ' Today's date and the organisation's city are defaults; a saved verification date and
        ' place replace them.
        mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")
        txtVerificationPlace.Text = frmOrganisationIndex.cboCity.Text
        ' Cleared before the explicit call so the handler's guard lets it through and the first
        ' employee in the list is loaded; with an empty list SelectedIndex is -1 and the handler
        ' returns.
        blnFormLoadInprogress = False
        cboEmpName_SelectedIndexChanged(sender, e)

Exit_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If (sqlReaderTPForms Is Nothing) = False Then
            sqlReaderTPForms.Close()
        End If
        Cursor = Cursors.Default
        ' Cleared again because an error before the normal clear jumps straight here; otherwise
        ' every later selection would be ignored.
        blnFormLoadInprogress = False
        Exit Sub

Err_Handler:
        Errors.LogError(Err.Description, "frmNominationForm_Load", True)
        Resume Exit_Handler

    End Sub

    Private Sub cboEmpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmpName.SelectedIndexChanged
        ' Binding the list during load raises this before the form is ready; the load calls it
        ' itself once it is.
        If blnFormLoadInprogress = True Or cboEmpName.SelectedIndex = -1 Then Exit Sub
        Try
            ' The list row holds the employee's own record, in the order the load selects it.
            Dim drvEmp As DataRowView = CType(cboEmpName.SelectedItem, DataRowView)
            ' These shared fields are the keys LoadEmployeeNomineeDetails uses in all four
            ' queries.
            intEmpIDNo = drvEmp("EmployeeId")
            ' A NULL assessee number becomes -1, which is then used as the key in the four
            ' queries.
            intEmpAssesseeNo = IIf(IsDBNull(drvEmp("AssesseeNo")), -1, drvEmp("AssesseeNo"))
            ' Concatenating with an empty string turns a DBNull column into an empty string
            ' instead of failing the conversion to text.
            txtFatherName.Text = drvEmp("FatherName") & ""
            txtDOB.Text = drvEmp("DOB") & ""
            cboSex.Text = drvEmp("Sex") & ""
            txtJoiningDate.Text = drvEmp("JoinDate") & ""
            ' Comes from the joined PF table; empty for an employee without an account.
            txtAccountNo.Text = drvEmp("PFAccountNo") & ""
            txtPAddr1.Text = drvEmp("Address1") & ""
            txtPAddr2.Text = drvEmp("Address2") & ""
            txtTAddr1.Text = drvEmp("ResidentialAddress1") & ""
            txtTAddr2.Text = drvEmp("ResidentialAddress2") & ""
            ' Not in the list row, so cleared to keep the previous employee's values out; a saved
            ' form fills them again.
            cboMarritalStatus.Text = ""
            mskEPSDate.Text = ""
            ' No nominee of the employee shown before may stay in the grids. A saved form then
            ' replaces these details.
            sprEPFNominee_Sheet1.ClearRange(0, 0, sprEPFNominee_Sheet1.RowCount, sprEPFNominee_Sheet1.ColumnCount, True)
            sprEPSFamilyMember_Sheet1.ClearRange(0, 0, sprEPSFamilyMember_Sheet1.RowCount, sprEPSFamilyMember_Sheet1.ColumnCount, True)
            sprMonthlyPensionNominee_Sheet1.ClearRange(0, 0, sprMonthlyPensionNominee_Sheet1.RowCount, sprMonthlyPensionNominee_Sheet1.ColumnCount, True)
            LoadEmployeeNomineeDetails()
        Catch ex As Exception
            Errors.LogError(ex.Message, "cboEmpName_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub sprMonthlyPensionNominee_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprMonthlyPensionNominee.EditChange
        ' Only a changed grid is rewritten on save.
        blnEMPPensionMemberChange = True
    End Sub

    ''' <summary>
    ''' Serves the EPF nominee and EPS family grids; MarkGridChanged tells them apart by the
    ''' sender's control name.
    ''' </summary>
    Private Sub sprEPFNominee_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEPFNominee.EditChange, sprEPSFamilyMember.EditChange
        MarkGridChanged(sender)
    End Sub

    Private Sub txtFatherName_TextChanged(sender As Object, e As EventArgs) Handles txtFatherName.TextChanged, txtDOB.TextChanged, cboSex.TextChanged, cboMarritalStatus.TextChanged, txtAccountNo.TextChanged, txtPAddr1.TextChanged, txtPAddr2.TextChanged, txtTAddr1.TextChanged, txtTAddr2.TextChanged, txtJoiningDate.TextChanged, mskEPSDate.TextChanged, txtVerificationEmployerName.TextChanged, mskVerificationDate.TextChanged, txtVerificationPlace.TextChanged, txtEmployerDesignation.TextChanged, txtFactoryName.TextChanged, txtEstTAddr1.TextChanged, txtEsttAddr2.TextChanged
        ' Any edit of the basic details is written on the next save.
        blnFormChange = True
    End Sub

    ''' <summary>
    ''' Marks the grid the menu acted on as changed, so that save rewrites it.
    ''' </summary>
    Private Sub MarkGridChanged(ByVal sprGrid As FarPoint.Win.Spread.FpSpread)
        ' Matches the control's Name as text, so a grid with any other name sets no flag and its
        ' edits are not marked for save.
        Select Case sprGrid.Name
            Case "sprEPFNominee"
                blnEPFNomineeChanges = True
            Case "sprEPSFamilyMember"
                blnEPFFamilyChange = True
            Case "sprMonthlyPensionNominee"
                blnEMPPensionMemberChange = True
        End Select
    End Sub

    Private Sub mnuInsertRow_Click(sender As Object, e As EventArgs) Handles mnuInsertRow.Click
        ' A row goes in above the active row of the grid the menu was opened on, or at the end.
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = TryCast(mnuSpread.SourceControl, FarPoint.Win.Spread.FpSpread)
        If sprGrid Is Nothing Then Exit Sub
        Dim intRow As Integer = sprGrid.ActiveSheet.ActiveRowIndex
        ' With no active row the new row is appended after the last one.
        If intRow = -1 Then intRow = sprGrid.ActiveSheet.RowCount
        sprGrid.ActiveSheet.AddRows(intRow, 1)
        MarkGridChanged(sprGrid)
    End Sub

    Private Sub mnuDeleteRows_Click(sender As Object, e As EventArgs) Handles mnuDeleteRows.Click
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = TryCast(mnuSpread.SourceControl, FarPoint.Win.Spread.FpSpread)
        ' Nothing is asked or removed when the menu did not come from a grid or the grid has no
        ' active row.
        If sprGrid Is Nothing OrElse sprGrid.ActiveSheet.ActiveRowIndex = -1 Then Exit Sub
        If MsgBox("Do you want to delete the selected row. ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Removes only the active row, whatever else is selected.
        sprGrid.ActiveSheet.RemoveRows(sprGrid.ActiveSheet.ActiveRowIndex, 1)
        MarkGridChanged(sprGrid)
    End Sub

    Private Sub mnuPrintSheet_Click(sender As Object, e As EventArgs) Handles mnuPrintSheet.Click
        ' Nothing to print when the menu was not opened on a control.
        If mnuSpread.SourceControl Is Nothing Then Exit Sub
        Try
            ' The grid is titled with the chosen employee's name in capitals and stamped with
            ' today's date as dd/MM/yyyy.
            PrintSpreadSheet(mnuSpread.SourceControl, "Nomination Form - " & UCase(cboEmpName.Text), Format(Today, "dd/MM/yyyy"))
        Catch ex As Exception
            Errors.LogError(ex.Message, "mnuPrintSheet_Click", True)
        End Try
    End Sub
End Class
