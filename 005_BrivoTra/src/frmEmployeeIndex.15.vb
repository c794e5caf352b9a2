Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The bank sheet of the payment panel was edited.
    ''' </summary>
    Dim blnEmpBankDetailsChanged As Boolean
    ''' <summary>
    ''' Height the other-information panel grows to while timFrameExpand runs.
    ''' </summary>
    Dim intFrameFullHeight As Integer

    ''' <summary>
    ''' The [EmployeeInfo] columns this screen shows and saves, with their fields (the columns the
    ''' employee update grid reads and writes, and the ones UpdateEmployeeInfo adds).
    ''' </summary>
    Private Function EmployeeFields() As Object(,)
        ' Each pair is a column name in [EmployeeInfo] and the control that shows it. Loading and
        ' saving both walk this array by position and skip any name the table lacks. Adding a pair
        ' therefore makes a column both shown and saved, provided the control exposes a Text
        ' property, which is read and written late-bound. A new array is built on every call.
        Return New Object(,) {{"EmpID", txtEmployeeId}, {"FirstName", txtEmpFirstName}, {"MiddleName", txtEmpMiddleName}, {"LastName", txtEmpLastName}, _
            {"FatherName", txtEmpFatherName}, {"DOB", mskEmpDOB}, {"Sex", cboEmpSex}, {"JoinDate", txtempJoinDate}, {"RetirementAge", txtRetirementAge}, _
            {"LeavingDate", txtEmpLeavingDate}, {"EmployementType", cboEmployementType}, {"Group", cboEmpGroup}, {"EmpResStatus", cboEmpResStatus}, _
            {"Address1", txtEmpAddr1}, {"Address2", txtEmpAddr2}, {"Address3", txtEmpAddr3}, {"City", txtEmpCity}, {"District", txtEmpDistrict}, _
            {"State", cboEmpState}, {"PINCode", txtEmpPIN}, {"EMail", txtEmpEmail}, {"PhoneNo", txtEmpPhone}, {"CellNo", txtEmpCellNo}, {"PAN", txtEmpPAN}, _
            {"Password", txtEmppassword}, {"AttendancePassword", txtEAttPassword}, {"NameOnCheck", txtNameOnCheck}, {"Category", cboCategory}, _
            {"Remark", txtEmpRemark}, {"UAN", txtUAN}, {"Branch", cboBranch}, {"Department", cboDepartment}, {"Designation", cboDesignation}, _
            {"Class", cboClass}, {"WorkingAT", cboWorkingAt}, {"SrNo", txtEmployeeSrNo}, {"PaymentDate", txtPaymentMadeOn}, {"PreventEMmailFor", txtEmailMonths}, _
            {"CostCenterName", txtCostCenterName}, {"CostCenterNo", txtCostCenterNo}, {"ProbationDate", mskProbationDate}, {"ConfirmationDate", mskConfirmationDate}, _
            {"EmployeeAttendanceID", txtAttendanceID}}
    End Function

    ''' <summary>
    ''' A field's text as the column's type takes it: a date or Null for date columns, a number
    ''' for numeric ones.
    ''' </summary>
    Private Function ColumnValue(ByVal colEmployee As DataColumn, ByVal strText As String) As Object
        ' Text that IsDate accepts under the current culture is converted by CDate. Anything else,
        ' including an empty or half-typed mask, becomes DBNull, so the column is cleared rather
        ' than failing the save.
        If colEmployee.DataType Is GetType(DateTime) Then
            If IsDate(strText) Then Return CDate(strText)
            Return DBNull.Value
        ElseIf colEmployee.DataType Is GetType(String) Then
            ' An empty date mask ("  /  /") is saved as no date, as the lists and the head count read it.
            If Trim(Replace(strText, "/", "")) = "" Then Return ""
            ' Other string columns keep the trimmed text, so "  Pune " is saved as "Pune".
            Return Trim(strText)
        ElseIf colEmployee.DataType Is GetType(Boolean) Then
            ' Only "1" or "true" in any letter case gives True. "Yes", "0" and blank all give
            ' False.
            Return (strText = "1" Or UCase(strText) = "TRUE")
        Else
            ' Every other column type goes through Val, which reads the leading number and stops
            ' at the first character it cannot use: "12abc" gives 12, while "" and "abc" give 0.
            ' An empty numeric field is therefore saved as 0, not Null.
            Return Val(strText)
        End If
    End Function

    ''' <summary>
    ''' Lists the organisations of the organisation list (already limited to the user's) with the
    ''' settings the employee screen reads, and opens the one selected there.
    ''' </summary>
    Private Sub frmEmployeeIndex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any failure is logged and resumes at L0, which lowers the load flag and restores the
        ' cursor whatever step failed.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Me.WindowState = FormWindowState.Maximized
        ' Raised while the organisation list is filled and bound, and lowered before the matching
        ' organisation is selected at the end. That selection therefore happens with the flag
        ' down.
        blnFormLoadInprogress = True
        ' Copied from the organisation screen and used later in the title of printed sheets.
        strFY = frmOrganisationIndex.cboFinancialYear.Text
        Dim dtOrganisations As New DataTable
        ' IsNull(...,'') keeps a missing name part from making the whole name Null. The left join
        ' keeps organisations that have no option row; their option columns come back Null.
        StrSql = "Select A.DeductorID,LTrim(RTrim(IsNull(A.FirstName,'')+' '+IsNull(A.MiddleName,'')+' '+IsNull(A.LastName,''))) As Name,A.OfficeStatus,A.AssesseeNo," & _
                 "A.DeductorType,A.DeductorCode,A.Address1,A.Address2,A.Address3,A.City,A.District,A.State,A.PIN,B.PopulateCommAddr,B.EmployeeIDPrefix," & _
                 "B.GenerateEmployeeID,B.RetiermentAge,B.AlwaysConsiderOvertimeInDays From [DeductorInfo] A Left Join [Deductor Option Details] B On B.DeductorAssesseeNo=A.AssesseeNo " & _
                 "Order By A.FirstName,A.MiddleName,A.LastName"
        CheckDatabaseConnection()
        Dim adOrganisations As New SqlDataAdapter(StrSql, cnTpForms)
        adOrganisations.Fill(dtOrganisations)
        ' The list is kept with a comma at both ends so the test below matches whole numbers only.
        ' With ",12,34," the search for ",12," succeeds, but ",1," is not found even though "1"
        ' appears inside "12".
        Dim strListed As String = ","
        For Each itmOrganisation As ListViewItem In frmOrganisationIndex.lstAssesseeDisplay.Items
            strListed = strListed & itmOrganisation.SubItems(2).Text & ","
        Next
        ' The loop runs backwards because RemoveAt shifts the later rows up. A forward loop would
        ' skip the row that follows each removed one.
        For intRow As Integer = dtOrganisations.Rows.Count - 1 To 0 Step -1
            ' Any organisation whose AssesseeNo does not appear in the organisation screen's list
            ' (third column) is dropped from this screen's list.
            If InStr(strListed, "," & dtOrganisations.Rows(intRow)("AssesseeNo").ToString & ",") = 0 Then dtOrganisations.Rows.RemoveAt(intRow)
        Next
        ' Binding a data source makes the combo select its first item, so the index is forced to
        ' -1 afterwards. No organisation is then open until the matching loop below picks one.
        cboCompanyList.DataSource = dtOrganisations
        cboCompanyList.DisplayMember = "Name"
        cboCompanyList.SelectedIndex = -1
        blnFormLoadInprogress = False
        ' Cleared so that no edit counts as pending when the form opens; the list, search and menu
        ' handlers refuse to act while this flag is set.
        blnWorkInitialised = False
        ChangeBackColorOfEmpFrmeControls(False)
        ' The row whose AssesseeNo equals intDeductorAssesseeNo is selected. If none matches,
        ' nothing is selected; if several match, the last one wins.
        For intRow As Integer = 0 To dtOrganisations.Rows.Count - 1
            If dtOrganisations.Rows(intRow)("AssesseeNo") = intDeductorAssesseeNo Then cboCompanyList.SelectedIndex = intRow
        Next
' L0 is reached both on the normal path and through Resume after an error, so the flag, StrSql and
' the cursor are reset either way.
L0:     blnFormLoadInprogress = False
        StrSql = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "frmEmployeeIndex_Load", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the form comes back maximised after being restored or switched
    ''' away from.
    ''' </summary>
    Private Sub frmEmployeeIndex_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' F12 opens the About box modally.
    ''' </summary>
    Private Sub frmEmployeeIndex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then frmAbout.DefInstance.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the employee picked in the list; refused while an entry is being edited.
    ''' </summary>
    Private Sub lstAssesseeDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAssesseeDisplay.SelectedIndexChanged
        On Error GoTo L1
        ' The event also fires when the selection is cleared, leaving no item selected; that case
        ' does nothing.
        If lstAssesseeDisplay.SelectedItems.Count = 0 Then Exit Sub
        ' While an edit is pending the switch is refused so the entered values stay on screen. The
        ' list's own selection has already moved, however.
        If blnWorkInitialised Then
            MsgBox("Please Update the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The third column holds the employee id. Val gives 0 for text or an empty cell, and such
        ' rows are not loaded.
        If Val(lstAssesseeDisplay.SelectedItems(0).SubItems(2).Text) = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Raised while the fields are filled. The CheckedChanged and SelectedIndexChanged handlers
        ' in this form check it, so filling them does not mark the employee as changed.
        blnOrganisationDataLoadInProgress = True
        ' Cleared first so that a column missing from the table, or a row that is not found, does
        ' not leave the previous employee's values on screen.
        ClearEmpInfo()
        Dim dtEmployee As New DataTable
        CheckDatabaseConnection()
        Dim adEmployee As New SqlDataAdapter("Select * From [EmployeeInfo] Where EmployeeId=@EmployeeId And DeductorId=@DeductorId", cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@EmployeeId", Val(lstAssesseeDisplay.SelectedItems(0).SubItems(2).Text))
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intOrganisationID)
        adEmployee.Fill(dtEmployee)
        If dtEmployee.Rows.Count > 0 Then
            Dim drEmployee As DataRow = dtEmployee.Rows(0)
            ' These shared ids are what the save, the bank panel, the PF/ESIC panel and the delete
            ' commands use afterwards.
            intEmployeeId = drEmployee("EmployeeId")
            intEmployeeAssesseeNo = Val(drEmployee("AssesseeNo").ToString)
            Dim objFields As Object(,) = EmployeeFields()
            For intField As Integer = 0 To objFields.GetUpperBound(0)
                ' Columns the table lacks are skipped, so a database without some of these columns
                ' still loads the rest.
                If dtEmployee.Columns.Contains(objFields(intField, 0)) Then
                    If IsDBNull(drEmployee(objFields(intField, 0))) Then
                        objFields(intField, 1).Text = ""
                    ElseIf dtEmployee.Columns(objFields(intField, 0)).DataType Is GetType(DateTime) Then
                        ' Date columns are shown as day/month/year. In a .NET format string the
                        ' "/" is the culture's date separator, so the separator shown follows the
                        ' current culture.
                        objFields(intField, 1).Text = CDate(drEmployee(objFields(intField, 0))).ToString("dd/MM/yyyy")
                    Else
                        objFields(intField, 1).Text = drEmployee(objFields(intField, 0)).ToString
                    End If
                End If
            Next
            ' PaymentType is stored as a list index. A stored number at or above the item count
            ' gives -1 (nothing selected). For example, with two items a stored 2 shows nothing.
            If dtEmployee.Columns.Contains("PaymentType") Then cboPaymentType.SelectedIndex = IIf(Val(drEmployee("PaymentType").ToString) < cboPaymentType.Items.Count, Val(drEmployee("PaymentType").ToString), -1)
            If dtEmployee.Columns.Contains("MaritalStatus") Then cboMaritalStatus.SelectedIndex = IIf(Val(drEmployee("MaritalStatus").ToString) < cboMaritalStatus.Items.Count, Val(drEmployee("MaritalStatus").ToString), -1)
            ' The stored code 1 to 4 checks exactly one of cash, cheque, e-transfer or on hold; 0
            ' or any other value leaves all four unchecked. This mirrors how the code is computed
            ' on save.
            If dtEmployee.Columns.Contains("PaymentMode") Then
                chkByCash.Checked = (Val(drEmployee("PaymentMode").ToString) = 1)
                chkbyCheque.Checked = (Val(drEmployee("PaymentMode").ToString) = 2)
                chkByETransfer.Checked = (Val(drEmployee("PaymentMode").ToString) = 3)
                chkONHold.Checked = (Val(drEmployee("PaymentMode").ToString) = 4)
            End If
            ' A bit column's ToString gives "True" and a numeric column gives "1", so both forms
            ' are accepted.
            If dtEmployee.Columns.Contains("PreventFromEmail") Then chkDoNotEmailPayslip.Checked = (drEmployee("PreventFromEmail").ToString = "1" Or drEmployee("PreventFromEmail").ToString = "True")
            If dtEmployee.Columns.Contains("EligibleForABRY") Then chkABRYEligible.Checked = (drEmployee("EligibleForABRY").ToString = "1" Or drEmployee("EligibleForABRY").ToString = "True")
            ' Kept for the delete prompt, the rename-by-PAN prompt and the title of printed
            ' sheets.
            strEmployeeName = Trim(txtEmpFirstName.Text & " " & txtEmpMiddleName.Text & " " & txtEmpLastName.Text)
            ' Called only when the employee row was found.
            LoadEmployeeOptionalInfo()
            LoadpaymentDetails()
        End If
        ChangeBackColorOfEmpFrmeControls(False)
        ' From here the save button refuses with the locked message for as long as this flag stays
        ' set.
        blnDontChangeEmployeemasterInfo = True
L0:     blnOrganisationDataLoadInProgress = False
        ' Reset at L0, after the fills and even on error, so values set by the load itself never
        ' count as user edits.
        blnEmpDetailChanged = False
        Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "lstAssesseeDisplay_SelectedIndexChanged", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Saves the employee added or changed: a first name, a valid joining date and, when given,
    ''' a valid birth date and a PAN of five letters, four digits and a letter are required.
    ''' </summary>
    Private Sub cmdAddUpdateEmployee1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddUpdateEmployee1.Click
        On Error GoTo L1
        ' The lock is checked before any validation, so nothing is checked or written while it is
        ' set.
        If blnDontChangeEmployeemasterInfo Then
            MsgBox("Master Information is currently locked.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Trim(txtEmpFirstName.Text) = "" Then
            MsgBox("Name filed can not keep blank.", MsgBoxStyle.Information)
            txtEmpFirstName.Focus()
            Exit Sub
        End If
        ' The joining date is required and must be accepted by IsDate under the current culture.
        If Not IsDate(txtempJoinDate.Text) Then
            MsgBox("Enter a valid Joining Date (dd/mm/yyyy).", MsgBoxStyle.Information)
            txtempJoinDate.Focus()
            Exit Sub
        End If
        ' The birth date is optional. A mask holding only separators and prompt underscores counts
        ' as empty: "__/__/____" passes, but "12/__/____" is not a date and is refused.
        If Trim(Replace(Replace(mskEmpDOB.Text, "/", ""), "_", "")) <> "" And Not IsDate(mskEmpDOB.Text) Then
            MsgBox("Enter a valid Date of Birth (dd/mm/yyyy).", MsgBoxStyle.Information)
            mskEmpDOB.Focus()
            Exit Sub
        End If
        ' The PAN is checked after trimming and uppercasing, so "abcde1234f" passes as
        ' "ABCDE1234F". "ABCD12345F" fails because its fifth character is a digit.
        If Trim(txtEmpPAN.Text) <> "" And Not (UCase(Trim(txtEmpPAN.Text)) Like "[A-Z][A-Z][A-Z][A-Z][A-Z]####[A-Z]") Then
            MsgBox("Invalid PAN.", MsgBoxStyle.Information)
            txtEmpPAN.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Runs before the table's schema is read below, so any columns it adds are already present
        ' in dtEmployee.
        UpdateEmployeeInfo()
        Dim dtEmployee As New DataTable
        CheckDatabaseConnection()
        Dim adEmployee As New SqlDataAdapter("Select * From [EmployeeInfo] Where EmployeeId=@EmployeeId And DeductorId=@DeductorId", cnTpForms)
        adEmployee.SelectCommand.Parameters.AddWithValue("@EmployeeId", intEmployeeId)
        adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intOrganisationID)
        ' FillSchema loads the table's columns with their source types even when no row exists, so
        ' ColumnValue can convert values for a new employee as well.
        adEmployee.FillSchema(dtEmployee, SchemaType.Source)
        adEmployee.Fill(dtEmployee)
        ' Whether to insert or update depends only on whether a row exists for this employee id in
        ' this organisation.
        Dim blnInsert As Boolean = (dtEmployee.Rows.Count = 0)
        ' The command text stays empty until all parameters are collected; AddEmployeeColumn names
        ' each parameter by the current parameter count.
        Dim sqlCmdEmployee As New SqlCommand("", cnTpForms)
        Dim strColumns As String = "", strValues As String = "", strSet As String = ""
        Dim objFields As Object(,) = EmployeeFields()
        For intField As Integer = 0 To objFields.GetUpperBound(0)
            If dtEmployee.Columns.Contains(objFields(intField, 0)) Then
                ' Each mapped column present in the table gets its control's text converted by
                ' ColumnValue and is added as one parameter.
                AddEmployeeColumn(sqlCmdEmployee, dtEmployee.Columns(objFields(intField, 0)), ColumnValue(dtEmployee.Columns(objFields(intField, 0)), objFields(intField, 1).Text), strColumns, strValues, strSet)
            End If
        Next
        ' The first checked box wins, in the order cash, cheque, e-transfer, on hold; with none
        ' checked the code is 0. The check box handler normally keeps only one checked.
        Dim intPaymentMode As Integer = IIf(chkByCash.Checked, 1, IIf(chkbyCheque.Checked, 2, IIf(chkByETransfer.Checked, 3, IIf(chkONHold.Checked, 4, 0))))
        ' Only the second item (index 1) saves as 1. Every other choice, including none, saves as
        ' 0.
        If dtEmployee.Columns.Contains("PaymentType") Then AddEmployeeColumn(sqlCmdEmployee, dtEmployee.Columns("PaymentType"), IIf(cboPaymentType.SelectedIndex = 1, 1, 0), strColumns, strValues, strSet)
        If dtEmployee.Columns.Contains("MaritalStatus") Then AddEmployeeColumn(sqlCmdEmployee, dtEmployee.Columns("MaritalStatus"), IIf(cboMaritalStatus.SelectedIndex = 1, 1, 0), strColumns, strValues, strSet)
        If dtEmployee.Columns.Contains("PaymentMode") Then AddEmployeeColumn(sqlCmdEmployee, dtEmployee.Columns("PaymentMode"), intPaymentMode, strColumns, strValues, strSet)
        If dtEmployee.Columns.Contains("PreventFromEmail") Then AddEmployeeColumn(sqlCmdEmployee, dtEmployee.Columns("PreventFromEmail"), IIf(chkDoNotEmailPayslip.Checked, 1, 0), strColumns, strValues, strSet)
        If dtEmployee.Columns.Contains("EligibleForABRY") Then AddEmployeeColumn(sqlCmdEmployee, dtEmployee.Columns("EligibleForABRY"), IIf(chkABRYEligible.Checked, 1, 0), strColumns, strValues, strSet)
        ' The key parameters are added after all the column parameters and have their own names,
        ' so they never clash with @p0, @p1 and so on.
        sqlCmdEmployee.Parameters.AddWithValue("@KeyEmployeeId", intEmployeeId)
        sqlCmdEmployee.Parameters.AddWithValue("@KeyDeductorId", intOrganisationID)
        ' A new employee is linked to the organisation in [AssesseeLinkTable] and inserted in the
        ' same batch; the two statements go to the server as one command. EntryDate, when the
        ' column exists, takes the server's GetDate().
        If blnInsert Then
            sqlCmdEmployee.Parameters.AddWithValue("@KeyAssesseeNo", intEmployeeAssesseeNo)
            sqlCmdEmployee.CommandText = "Insert Into [AssesseeLinkTable] (AssesseeNo,DeductorId) Values (@KeyAssesseeNo,@KeyDeductorId)" & vbCrLf & _
                                         "Insert Into [EmployeeInfo](EmployeeId,DeductorId,AssesseeNo" & IIf(dtEmployee.Columns.Contains("EntryDate"), ",EntryDate", "") & strColumns & ") " & _
                                         "Values (@KeyEmployeeId,@KeyDeductorId,@KeyAssesseeNo" & IIf(dtEmployee.Columns.Contains("EntryDate"), ",GetDate()", "") & strValues & ")"
        Else
            ' Mid(strSet, 2) drops the leading comma: ",[FirstName]=@p0,[LastName]=@p1" becomes
            ' "[FirstName]=@p0,[LastName]=@p1".
            sqlCmdEmployee.CommandText = "Update [EmployeeInfo] Set " & Mid(strSet, 2) & " Where EmployeeId=@KeyEmployeeId And DeductorId=@KeyDeductorId"
        End If
        sqlCmdEmployee.ExecuteNonQuery()
        ' Runs after the master row exists, so an insert is complete before the optional details
        ' are written.
        SaveEmployeeOptionalInfo()

        ' Stops the caption blinking and restores the buttons' normal caption, font and background
        ' once the record is saved.
        timBlinkAddUpdateButton.Enabled = False
        cmdAddUpdateEmployee1.Text = "Click to &Save Record"
        cmdAddUpdateEmployee1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdCancel1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdAddUpdateEmployee1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        cmdCancel1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        blnWorkInitialised = False
        blnNewEmployee = False
        blnEmpDetailChanged = False
        ' The id is kept in a local before the list is reloaded. Selecting the item then raises
        ' the list's SelectedIndexChanged, which reloads the saved row from the database; that
        ' reload is not refused because blnWorkInitialised was cleared above.
        Dim intSavedEmployeeId As Integer = intEmployeeId
        LoadEmployeeList()
        For Each itmEmployee As ListViewItem In lstAssesseeDisplay.Items
            If Val(itmEmployee.SubItems(2).Text) = intSavedEmployeeId Then
                itmEmployee.Selected = True
                Exit For
            End If
        Next
L0:     Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "cmdAddUpdateEmployee1_Click", True)
        Resume L0
    End Sub

    Private Sub AddEmployeeColumn(ByVal sqlCmdEmployee As SqlCommand, ByVal colEmployee As DataColumn, ByVal objValue As Object, ByRef strColumns As String, ByRef strValues As String, ByRef strSet As String)
        ' The parameter number comes from the current count. With @p0 and @p1 already added, the
        ' next column gets @p2.
        Dim strParameter As String = "@p" & sqlCmdEmployee.Parameters.Count.ToString
        sqlCmdEmployee.Parameters.AddWithValue(strParameter, objValue)
        ' All three fragments grow together and each piece starts with a comma. The insert appends
        ' them after its fixed columns, and the update strips the first comma. Brackets keep names
        ' such as Group, Class and State valid as column names.
        strColumns = strColumns & ",[" & colEmployee.ColumnName & "]"
        strValues = strValues & "," & strParameter
        strSet = strSet & ",[" & colEmployee.ColumnName & "]=" & strParameter
    End Sub

    ''' <summary>
    ''' Refused while an edit is pending. It needs both search text and a search field before the
    ''' list is reloaded.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If txtSearch.Text = "" Or cboSearchBy.SelectedIndex = -1 Then
            MsgBox("Please specify seraching criteria & text.", MsgBoxStyle.Information)
            Exit Sub
        End If
        LoadEmployeeList()
    End Sub

    ''' <summary>
    ''' Each tick swaps the caption between its plain form and the same caption padded with 30
    ''' spaces, which makes it appear to jump. The test depends on the exact caption text set after
    ''' a save.
    ''' </summary>
    Private Sub timBlinkAddUpdateButton_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timBlinkAddUpdateButton.Tick
        If cmdAddUpdateEmployee1.Text = "Click to &Save Record" Then
            cmdAddUpdateEmployee1.Text = Space(30) & "Click to &Save Record"
        Else
            cmdAddUpdateEmployee1.Text = "Click to &Save Record"
        End If
    End Sub

#Region "Other information, payment and bank panels"

    ''' <summary>
    ''' Opens the other-information panel, growing it with timFrameExpand.
    ''' </summary>
    Private Sub btnEmployeeOtherInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeeOtherInformation.Click
        ' Needs a loaded employee, because the panel's data is keyed on intEmployeeId.
        If intEmployeeId <= 0 Then
            MsgBox("Select Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Reloaded on every open, so the panel shows what is stored rather than earlier unsaved
        ' edits.
        LoadEmployeeOptionalInfo()
        ' The designer height is recorded on the first open only. The panel is shrunk to 0 on the
        ' next line, so measuring on a later open would record 0.
        If intFrameFullHeight = 0 Then intFrameFullHeight = pnlEmployeeOtherInfo.Height
        pnlEmployeeOtherInfo.Height = 0
        pnlEmployeeOtherInfo.Visible = True
        pnlEmployeeOtherInfo.BringToFront()
        timFrameExpand.Enabled = True
    End Sub

    ''' <summary>
    ''' Grows by 60 pixels per tick and clamps the last step. For a full height of 400 the heights
    ''' go 60, 120 … 360, then 360+60 ≥ 400 sets 400 and stops the timer: seven ticks.
    ''' </summary>
    Private Sub timFrameExpand_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timFrameExpand.Tick
        If pnlEmployeeOtherInfo.Height + 60 >= intFrameFullHeight Then
            pnlEmployeeOtherInfo.Height = intFrameFullHeight
            timFrameExpand.Enabled = False
        Else
            pnlEmployeeOtherInfo.Height = pnlEmployeeOtherInfo.Height + 60
        End If
    End Sub

    ''' <summary>
    ''' Read-only users without admin level cannot save. A save hides the panel.
    ''' </summary>
    Private Sub btnSaveEmployeeOtherInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEmployeeOtherInfo.Click
        If blnEmpReadOnly = True And blnAdminLevel = False Then
            MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        SaveEmployeeOptionalInfo()
        pnlEmployeeOtherInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Stops the timer as well, so a half-opened panel does not keep growing while hidden.
    ''' </summary>
    Private Sub btnEmployeeOtherCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeeOtherCancel.Click
        timFrameExpand.Enabled = False
        pnlEmployeeOtherInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Each heading shows or hides its section of the other information.
    ''' </summary>
    Private Sub lblEmergencyDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEmergencyDetails.Click, lblMaerialSupplied.Click, _
            lblPreviousEmployement.Click, lblQualificationDetails.Click, lblRecruitementDetails.Click
        ' The Else branch serves lblRecruitementDetails, so any other sender wired to this handler
        ' would also toggle the recruitment section.
        Dim grpSection As Control
        If sender Is lblEmergencyDetails Then
            grpSection = grpEmergencyInfo
        ElseIf sender Is lblMaerialSupplied Then
            grpSection = grpMaerialSupplied
        ElseIf sender Is lblPreviousEmployement Then
            grpSection = grpPreviousEmployementDetails
        ElseIf sender Is lblQualificationDetails Then
            grpSection = grpEducationalInfo
        Else
            grpSection = grpRecruitementDetails
        End If
        ' A second click on the same heading hides the section again.
        grpSection.Visible = Not grpSection.Visible
        If grpSection.Visible Then grpSection.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the employee's bank accounts ([DeductorBankDetails] of the employee's assessee
    ''' number) in the payment panel.
    ''' </summary>
    Private Sub btnEmployeeBankDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeeBankDetails.Click
        Try
            If intEmployeeId <= 0 Then
                MsgBox("Select Employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim dtBank As New DataTable
            CheckDatabaseConnection()
            Dim adBank As New SqlDataAdapter("Select * From [DeductorBankDetails] Where AssesseeNo=@AssesseeNo", cnTpForms)
            adBank.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intEmployeeAssesseeNo)
            adBank.Fill(dtBank)
            ' Setting the row count to 0 first clears the previous employee's cells. The sheet
            ' then gets one row per account plus five blank rows for new accounts.
            sprEmpBankDetails_Sheet1.RowCount = 0
            sprEmpBankDetails_Sheet1.RowCount = dtBank.Rows.Count + 5
            For intRow As Integer = 0 To dtBank.Rows.Count - 1
                With dtBank.Rows(intRow)
                    sprEmpBankDetails_Sheet1.Cells(intRow, 0).Text = .Item("BankName").ToString
                    sprEmpBankDetails_Sheet1.Cells(intRow, 1).Text = .Item("BranchName").ToString
                    sprEmpBankDetails_Sheet1.Cells(intRow, 2).Text = .Item("AccType").ToString
                    sprEmpBankDetails_Sheet1.Cells(intRow, 3).Text = .Item("BSRCode").ToString
                    sprEmpBankDetails_Sheet1.Cells(intRow, 4).Text = .Item("MICRCode").ToString
                    sprEmpBankDetails_Sheet1.Cells(intRow, 5).Text = .Item("ECS").ToString
                    sprEmpBankDetails_Sheet1.Cells(intRow, 6).Text = .Item("AccountNo").ToString
                    ' The check box column is ticked only when the value's text is "True", as a
                    ' bit column gives.
                    sprEmpBankDetails_Sheet1.Cells(intRow, 7).Value = (.Item("UseForSalaryTransfer").ToString = "True")
                    ' The sheet columns used here (0–7 and 11) must match those read by the save
                    ' handler and filled by the bank pick; columns 8–10 are not filled from the
                    ' table.
                    sprEmpBankDetails_Sheet1.Cells(intRow, 11).Text = .Item("IFSCCode").ToString
                End With
            Next
            ' The bank is picked from the organisation's bank list (Organisation Settings); the pick
            ' fills its branch and codes.
            Dim dtBankList As New DataTable
            ' The list comes from the organisation's banks (by the organisation's assessee
            ' number), not the employee's. Its column order, bank, branch, BSR, MICR, IFSC, is
            ' what the pick handler copies by position.
            Dim adBankList As New SqlDataAdapter("Select BankName,BranchName,BSRCode,MICRCode,IFSC From [BankMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By BankName", cnTpForms)
            adBankList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            adBankList.Fill(dtBankList)
            ' The bank column becomes a multi-column drop-down over that list, with the list's
            ' first column, the bank name, as the value edited into the cell.
            Dim cboBank As New FarPoint.Win.Spread.CellType.MultiColumnComboBoxCellType
            cboBank.DataSourceList = dtBankList
            cboBank.ColumnEdit = 0
            cboBank.ListWidth = 500
            sprEmpBankDetails_Sheet1.Columns(0).CellType = cboBank
            ' Cleared after filling, so only later user edits mark the sheet as changed.
            blnEmpBankDetailsChanged = False
            grpPaymentModeandBankDetails.Visible = True
            grpPaymentModeandBankDetails.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnEmployeeBankDetails_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the employee's bank accounts with the sheet's; one account at most is the salary
    ''' account.
    ''' </summary>
    Private Sub btnSaveEmBankdetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEmBankdetails.Click
        Try
            ' Read-only users without admin level are turned away silently here.
            If blnEmpReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' Without an assessee number there is nothing to key the accounts on.
            If intEmployeeAssesseeNo = 0 Then Exit Sub
            Dim intSalaryAccounts As Integer = 0
            Dim cmdParams As New List(Of SqlParameter)
            ' One batch first deletes every account of the assessee and then inserts each filled
            ' row, so the sheet replaces the stored accounts as a whole.
            StrSql = "Delete From [DeductorBankDetails] Where AssesseeNo=@AssesseeNo"
            cmdParams.Add(New SqlParameter("@AssesseeNo", intEmployeeAssesseeNo))
            ' Parameter names carry the sheet row number, which keeps them unique. Because blank
            ' rows are skipped, the numbers can have gaps, for example @Bank0 and then @Bank2.
            For i As Integer = 0 To sprEmpBankDetails_Sheet1.RowCount - 1
                ' A row counts only when it has a bank name; anything else typed in a row without
                ' a bank is dropped.
                If Trim(sprEmpBankDetails_Sheet1.Cells(i, 0).Text) <> "" Then
                    If sprEmpBankDetails_Sheet1.Cells(i, 7).Value = True Then intSalaryAccounts = intSalaryAccounts + 1
                    StrSql = StrSql & vbCrLf & "Insert Into [DeductorBankDetails](AssesseeNo,BankName,BranchName,AccType,BSRCode,MICRCode,ECS,AccountNo,UseForSalaryTransfer,IFSCCode) " & _
                             "Values (@AssesseeNo,@Bank" & i & ",@Branch" & i & ",@AccType" & i & ",@BSR" & i & ",@MICR" & i & ",@ECS" & i & ",@AccountNo" & i & ",@Salary" & i & ",@IFSC" & i & ")"
                    cmdParams.Add(New SqlParameter("@Bank" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 0).Text)))
                    cmdParams.Add(New SqlParameter("@Branch" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 1).Text)))
                    cmdParams.Add(New SqlParameter("@AccType" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 2).Text)))
                    cmdParams.Add(New SqlParameter("@BSR" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 3).Text)))
                    cmdParams.Add(New SqlParameter("@MICR" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 4).Text)))
                    cmdParams.Add(New SqlParameter("@ECS" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 5).Text)))
                    cmdParams.Add(New SqlParameter("@AccountNo" & i, Trim(sprEmpBankDetails_Sheet1.Cells(i, 6).Text)))
                    cmdParams.Add(New SqlParameter("@Salary" & i, IIf(sprEmpBankDetails_Sheet1.Cells(i, 7).Value = True, "1", "0")))
                    cmdParams.Add(New SqlParameter("@IFSC" & i, UCase(Trim(sprEmpBankDetails_Sheet1.Cells(i, 11).Text))))
                End If
            Next
            ' Checked after the batch is built but before it runs. With two rows ticked the count
            ' is 2, the message shows, and nothing is deleted or inserted.
            If intSalaryAccounts > 1 Then
                MsgBox("Salary can be transferred to one bank account only.", MsgBoxStyle.Information)
                Exit Sub
            End If
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
            ' The delete and all the inserts run as one ExecuteNonQuery call.
            sqlCmdTPForms.ExecuteNonQuery()
            blnEmpBankDetailsChanged = False
            grpPaymentModeandBankDetails.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnSaveEmBankdetails_Click", True)
        Finally
            ' Finally runs on every exit from the Try, including the early Exit Sub statements and
            ' the catch, so the shared StrSql and sqlCmdTPForms are always cleared.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub sprEmpBankDetails_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles sprEmpBankDetails.SubEditorOpening
        ' Only the bank column has a drop-down list.
        If e.Column <> 0 Then Exit Sub
        ' No row starts active, so the check on closing sees a real pick.
        CType(e.SubEditor, FpSpread).ActiveSheet.ActiveRowIndex = -1
    End Sub

    ''' <summary>
    ''' The picked bank's branch, BSR, MICR and IFSC codes go into the row.
    ''' </summary>
    Private Sub sprEmpBankDetails_SubEditorClosed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorClosedEventArgs) Handles sprEmpBankDetails.SubEditorClosed
        ' Only picks from the bank column fill the other codes.
        If e.Column <> 0 Then Exit Sub
        Dim shtList As SheetView = CType(e.SubEditor, FpSpread).ActiveSheet
        Dim intPick As Integer = shtList.ActiveRowIndex
        ' With no active row (the list opened with none active) or an empty list, nothing is
        ' copied.
        If intPick = -1 Or shtList.RowCount = 0 Then Exit Sub
        ' The list's columns 1–4 (branch, BSR, MICR, IFSC) go to sheet columns 1, 3, 4 and 11. The
        ' account type in column 2 is left as it was.
        sprEmpBankDetails_Sheet1.Cells(e.Row, 1).Text = shtList.Cells(intPick, 1).Text
        sprEmpBankDetails_Sheet1.Cells(e.Row, 3).Text = shtList.Cells(intPick, 2).Text
        sprEmpBankDetails_Sheet1.Cells(e.Row, 4).Text = shtList.Cells(intPick, 3).Text
        sprEmpBankDetails_Sheet1.Cells(e.Row, 11).Text = shtList.Cells(intPick, 4).Text
        blnEmpBankDetailsChanged = True
    End Sub

    ''' <summary>
    ''' The employees of the organisation on one sheet, to be changed together.
    ''' </summary>
    Private Sub butUpdateAllEmployeeInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUpdateAllEmployeeInformation.Click
        ' Refused while an edit is pending on this form.
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        frmEmployeeInfoUpdate.Show()
        frmEmployeeInfoUpdate.BringToFront()
    End Sub

    ''' <summary>
    ''' The employee's PF / VPF or ESIC registration details: the panel the employee's row opens on
    ''' the employee update sheet.
    ''' </summary>
    Private Sub btnEmployeePFDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeePFDetails.Click, btnEmployeeESICDetails.Click
        ' The panel is keyed on the loaded employee's id.
        If intEmployeeId <= 0 Then
            MsgBox("Select Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Reuses the update-all handler to show the update form. The numbers 45 and 46 are passed
        ' as given, depending on which button was pressed.
        butUpdateAllEmployeeInformation_Click(sender, e)
        frmEmployeeInfoUpdate.ShowEmployeePanel(intEmployeeId, IIf(sender Is btnEmployeePFDetails, 45, 46))
    End Sub

    ''' <summary>
    ''' Hides the panel without writing. Reopening it reloads the accounts from the database.
    ''' </summary>
    Private Sub btnCancelEmpBankDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEmpBankDetails.Click
        blnEmpBankDetailsChanged = False
        grpPaymentModeandBankDetails.Visible = False
    End Sub

    Private Sub btnWeeklyOffClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeeklyOffClose.Click
        pnlWeeklyOff.Visible = False
    End Sub

    Private Sub btnExitCopyWeeklyOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitCopyWeeklyOff.Click
        grpCopyCriteria.Visible = False
    End Sub

    ''' <summary>
    ''' One payment mode at a time (1 cash, 2 cheque, 3 e-transfer, 4 on hold).
    ''' </summary>
    Private Sub chkByCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkByCash.Click, chkbyCheque.Click, chkByETransfer.Click, chkONHold.Click
        ' Checking one box unchecks the others. Unchecking the only checked box leaves none, which
        ' saves as mode 0.
        If CType(sender, CheckBox).Checked Then
            For Each chkMode As CheckBox In New CheckBox() {chkByCash, chkbyCheque, chkByETransfer, chkONHold}
                If Not chkMode Is sender Then chkMode.Checked = False
            Next
        End If
        blnEmpDetailChanged = True
    End Sub

    ''' <summary>
    ''' Click is raised by user clicks, not by setting Checked in code, so no load guard is needed
    ''' here.
    ''' </summary>
    Private Sub chkDoNotEmailPayslip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotEmailPayslip.Click, chkUnregisteredEmployee.Click
        blnEmpDetailChanged = True
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when the load sets these boxes, hence the guard on the load flag.
    ''' </summary>
    Private Sub chkABRYEligible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkABRYEligible.CheckedChanged, chkDoNotComputePT.CheckedChanged, chkShiftApplicable.CheckedChanged
        If Not blnOrganisationDataLoadInProgress Then blnEmpDetailChanged = True
    End Sub

    ''' <summary>
    ''' Fixed and flexible weekly offs exclude each other.
    ''' </summary>
    Private Sub chkUseFixedWeeklyOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseFixedWeeklyOff.CheckedChanged, chkUseFlexibleWeeklyOff.CheckedChanged
        ' Unchecking the other box raises this handler again for that box, which, being unchecked,
        ' only marks the change. Both boxes may end up unchecked.
        If CType(sender, CheckBox).Checked Then
            If sender Is chkUseFixedWeeklyOff Then chkUseFlexibleWeeklyOff.Checked = False Else chkUseFixedWeeklyOff.Checked = False
        End If
        If Not blnOrganisationDataLoadInProgress Then blnEmpDetailChanged = True
    End Sub

    ''' <summary>
    ''' The shift check box is offered for departments that work in shifts.
    ''' </summary>
    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        ' Clearing the department leaves the shift box as it is.
        If cboDepartment.SelectedIndex = -1 Then Exit Sub
        ' Each item is a row of the bound list, read late-bound by column name. "1" or "True" in
        ' ShiftApplicable shows the box.
        chkShiftApplicable.Visible = (cboDepartment.Items(cboDepartment.SelectedIndex)("ShiftApplicable").ToString = "1" Or cboDepartment.Items(cboDepartment.SelectedIndex)("ShiftApplicable").ToString = "True")
        ' A hidden shift box never stays checked.
        If Not chkShiftApplicable.Visible Then chkShiftApplicable.Checked = False
        If Not blnOrganisationDataLoadInProgress Then blnEmpDetailChanged = True
    End Sub

    Private Sub cboWorkingAt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAt.SelectedIndexChanged, cboPayscaleRange.SelectedIndexChanged, _
            cboWeeklyOff.SelectedIndexChanged, cboWeeklyOffDate.SelectedIndexChanged
        If Not blnOrganisationDataLoadInProgress Then blnEmpDetailChanged = True
    End Sub

    ''' <summary>
    ''' Delete or Backspace clears the choice.
    ''' </summary>
    Private Sub cboPayscaleRange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPayscaleRange.KeyDown, cboWeeklyOffDate.KeyDown
        ' Handled stops the key from being processed further by the combo.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            CType(sender, ComboBox).SelectedIndex = -1
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives every employee of the organisation the payment date shown.
    ''' </summary>
    Private Sub lnlCopyPayDate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlCopyPayDate.LinkClicked
        Try
            If blnEmpReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' Needs both a payment date and an open organisation.
            If Trim(txtPaymentMadeOn.Text) = "" Or intOrganisationID = 0 Then Exit Sub
            If MsgBox("Set the payment date " & txtPaymentMadeOn.Text & " for all employees of " & cboCompanyList.Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            CheckDatabaseConnection()
            ' Updates every employee of the organisation, including the one on screen. The text is
            ' stored as typed (trimmed) and is not checked as a date.
            sqlCmdTPForms = New SqlCommand("Update [EmployeeInfo] Set PaymentDate=@PaymentDate Where DeductorId=@DeductorId", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@PaymentDate", Trim(txtPaymentMadeOn.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intOrganisationID)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "lnlCopyPayDate_LinkClicked", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selected employee's name with the name registered for the PAN (first word,
    ''' middle words, last word).
    ''' </summary>
    Private Sub mnuUpdateNameAsperPAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateNameAsperPAN.Click
        Try
            If blnWorkInitialised Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If blnEmpReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' Needs a loaded employee with a PAN.
            If intEmployeeId <= 0 Or Trim(txtEmpPAN.Text) = "" Then
                MsgBox("Select an Employee with PAN.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim strPANName As String = frmOrganisationIndex.GetNameFromPAN(UCase(Trim(txtEmpPAN.Text)))
            ' An empty result means no name was found, and nothing changes.
            If strPANName = "" Then Exit Sub
            If MsgBox("Change the name of " & strEmployeeName & " to " & strPANName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            ' Runs of whitespace are collapsed first, so extra spaces give no empty words. "RAM
            ' KUMAR   SINGH" gives first RAM, middle KUMAR, last SINGH; "A B C D" gives middle "B
            ' C".
            Dim strWords() As String = Split(Trim(System.Text.RegularExpressions.Regex.Replace(strPANName, "\s+", " ")), " ")
            Dim strMiddle As String = ""
            ' The loop covers the words between the first and the last. With one or two words it
            ' does not run, and the middle name is empty.
            For intWord As Integer = 1 To strWords.Length - 2
                strMiddle = Trim(strMiddle & " " & strWords(intWord))
            Next
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Update [EmployeeInfo] Set FirstName=@FirstName,MiddleName=@MiddleName,LastName=@LastName Where EmployeeId=@EmployeeId And DeductorId=@DeductorId", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FirstName", strWords(0))
            sqlCmdTPForms.Parameters.AddWithValue("@MiddleName", strMiddle)
            ' A one-word name sets only the first name and clears the last name.
            sqlCmdTPForms.Parameters.AddWithValue("@LastName", IIf(strWords.Length > 1, strWords(strWords.Length - 1), ""))
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", intEmployeeId)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intOrganisationID)
            sqlCmdTPForms.ExecuteNonQuery()
            ' Only the list is reloaded here.
            LoadEmployeeList()
        Catch ex As Exception
            LogError(ex.Message, "mnuUpdateNameAsperPAN_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the deductions section.
    ''' </summary>
    Private Sub lnkDeductions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkDeductions.Click
        grpDeductions.Visible = Not grpDeductions.Visible
        If grpDeductions.Visible Then grpDeductions.BringToFront()
    End Sub

#End Region

#Region "Pictures"

    ''' <summary>
    ''' Refused while an edit is pending; otherwise the organisation screen is brought to the front.
    ''' </summary>
    Private Sub picOrganisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOrganisation.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        frmOrganisationIndex.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens deductee details through the main form's menu handler, after the same pending-edit
    ''' guard.
    ''' </summary>
    Private Sub picDeductee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeductee.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        frmTaxProMainForm.DeducteeDetailsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub picEmployeeCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEmployeeCount.Click
        lblEmployeeCount.Visible = Not lblEmployeeCount.Visible
        If lblEmployeeCount.Visible Then lblEmployeeCount.BringToFront()
    End Sub

    Private Sub picEmpResidentialAAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEmpResidentialAAddr.Click
        grpEmpResidentialAddr.Visible = Not grpEmpResidentialAddr.Visible
        If grpEmpResidentialAddr.Visible Then grpEmpResidentialAddr.BringToFront()
    End Sub

    Private Sub picEmployeeDocuments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEmployeeDocuments.Click
        pnlDocumentAttatched.Visible = Not pnlDocumentAttatched.Visible
        If pnlDocumentAttatched.Visible Then
            pnlDocumentAttatched.BringToFront()
            ' The documents are reloaded each time the panel is shown.
            LoadEmployeeDocuments()
        End If
    End Sub

    Private Sub picDeleteEmployeePhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeleteEmployeePhoto.Click
        ' Only the picture shown is cleared here.
        picEmployeePhoto.BackgroundImage = Nothing
    End Sub

#End Region

#Region "Menus and sheets"

    ''' <summary>
    ''' Deletes every employee of the organisation, after the deletion password when one is set.
    ''' </summary>
    Private Sub DeleteAllEmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllEmployeesToolStripMenuItem.Click
        ' The guards run in this order: pending edit, read-only access, confirmation, then the
        ' deletion password.
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If blnEmpReadOnly = True And blnAdminLevel = False Then
            MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Delete all employees of " & cboCompanyList.Text & " with all their details?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' ExitWithoutDeletion is read right after the modal dialog closes, so the dialog's outcome
        ' must be stored in it by then.
        If DeleteSecurity Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion Then Exit Sub
        End If
        ' True deletes every employee of the organisation; the single-employee delete passes
        ' False.
        DeleteEmployee(True)
        ClearEmpInfo()
        LoadEmployeeList()
    End Sub

    ''' <summary>
    ''' Deletes the selected employee with all the employee's details, after the deletion password
    ''' when one is set.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        ' The same guards as deleting all employees, plus a loaded employee.
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If blnEmpReadOnly = True And blnAdminLevel = False Then
            MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intEmployeeId <= 0 Then
            MsgBox("Select Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Delete " & strEmployeeName & " with all the details?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        If DeleteSecurity Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion Then Exit Sub
        End If
        DeleteEmployee(False)
        ClearEmpInfo()
    End Sub

    ''' <summary>
    ''' The list menu offers its commands only when an employee is listed.
    ''' </summary>
    Private Sub mnuAssesseeList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuAssesseeList.Opening
        ' The menu is cancelled when the list is empty or its first row has no employee id.
        If lstAssesseeDisplay.Items.Count = 0 OrElse Val(lstAssesseeDisplay.Items(0).SubItems(2).Text) = 0 Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' cnxtSpread is the context menu shared by the sheets. SourceControl is the sheet it was
    ''' opened on, and the row is inserted at that sheet's active row.
    ''' </summary>
    Private Sub InsertRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertRowsToolStripMenuItem.Click
        If TypeOf cnxtSpread.SourceControl Is FpSpread Then
            AddRowToSpread(cnxtSpread.SourceControl, CType(cnxtSpread.SourceControl, FpSpread).ActiveSheet.ActiveRowIndex)
            MarkSheetChanged(cnxtSpread.SourceControl)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the active row of the sheet the menu was opened on and marks that sheet as changed.
    ''' </summary>
    Private Sub DeleteRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowsToolStripMenuItem.Click
        If TypeOf cnxtSpread.SourceControl Is FpSpread Then
            DeleteRowFromSpread(cnxtSpread.SourceControl, CType(cnxtSpread.SourceControl, FpSpread).ActiveSheet.ActiveRowIndex)
            MarkSheetChanged(cnxtSpread.SourceControl)
        End If
    End Sub

    ''' <summary>
    ''' Errors while printing are ignored. The title carries the employee's name and the financial
    ''' year.
    ''' </summary>
    Private Sub PrintPreviewSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        On Error Resume Next
        If TypeOf cnxtSpread.SourceControl Is FpSpread Then PrintSpreadSheet(cnxtSpread.SourceControl, strEmployeeName & " (F.Y." & strFY & ")", "Generated On:" & Today.ToString)
    End Sub

    ''' <summary>
    ''' Exports the sheet the context menu was opened on.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If TypeOf cnxtSpread.SourceControl Is FpSpread Then ExportoExcel(cnxtSpread.SourceControl)
    End Sub

    ''' <summary>
    ''' Sets the changed flag SaveEmployeeOptionalInfo (or the bank save) checks for that sheet.
    ''' </summary>
    Private Sub MarkSheetChanged(ByVal sprSheet As Object)
        ' A sheet not listed here, such as the deductions sheet, sets no flag.
        If sprSheet Is sprEducationalInfo Then
            blnQualificationChanged = True
        ElseIf sprSheet Is sprEmergencyInfo Then
            blnEmergencyInfoChanged = True
        ElseIf sprSheet Is sprPreviousEmployementDetails Then
            blnPreviousEmployementChanged = True
        ElseIf sprSheet Is sprTrainingDetails Then
            blnTrainingDetailsChanged = True
        ElseIf sprSheet Is sprMaterialSuppli Then
            blnMaterialSuppliedChanged = True
        ElseIf sprSheet Is sprEmpBankDetails Then
            blnEmpBankDetailsChanged = True
        End If
    End Sub

    ''' <summary>
    ''' For the bank sheet, button clicks (the salary check box) and combo picks count as changes
    ''' too, not only typed edits.
    ''' </summary>
    Private Sub sprEducationalInfo_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEducationalInfo.EditChange, sprEmergencyInfo.EditChange, _
            sprPreviousEmployementDetails.EditChange, sprTrainingDetails.EditChange, sprMaterialSuppli.EditChange, sprEmpBankDetails.EditChange, sprEmpBankDetails.ButtonClicked, _
            sprEmpBankDetails.ComboCloseUp
        MarkSheetChanged(sender)
    End Sub

    ''' <summary>
    ''' Advancing past the last row adds a row, so entry can go on.
    ''' </summary>
    Private Sub sprEducationalInfo_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprEducationalInfo.Advance, sprEmergencyInfo.Advance, _
            sprPreviousEmployementDetails.Advance, sprTrainingDetails.Advance, sprEmpBankDetails.Advance, sprFixedWeeklyOff.Advance
        ' Moving forward from the last row adds one row, so entry can continue. Moving backwards
        ' never adds rows.
        Dim shtSheet As SheetView = CType(sender, FpSpread).ActiveSheet
        If e.AdvanceNext And shtSheet.ActiveRowIndex = shtSheet.RowCount - 1 Then shtSheet.RowCount = shtSheet.RowCount + 1
    End Sub

    ''' <summary>
    ''' Enter moves one column right and wraps to the next row; Ctrl+F searches the sheet.
    ''' </summary>
    Private Sub sprEducationalInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEducationalInfo.KeyDown, sprEmergencyInfo.KeyDown, _
            sprPreviousEmployementDetails.KeyDown, sprTrainingDetails.KeyDown, sprMaterialSuppli.KeyDown, sprEmpBankDetails.KeyDown, sprDeductions.KeyDown, _
            sprFixedWeeklyOff.KeyDown, sprWeeklyOffDates.KeyDown, sprYearlyPaymentSummary.KeyDown
        ' Any error while moving the active cell is ignored.
        On Error Resume Next
        Dim shtSheet As SheetView = CType(sender, FpSpread).ActiveSheet
        Dim intRow As Integer = shtSheet.ActiveRowIndex
        Dim intCol As Integer = shtSheet.ActiveColumnIndex
        If e.KeyCode = Keys.Enter Then
            ' From the last column, Enter goes to column 0 of the next row. With 12 columns, Enter
            ' in column 11 of row 3 goes to row 4, column 0.
            If intCol >= shtSheet.ColumnCount - 1 Then
                shtSheet.SetActiveCell(intRow + 1, 0)
            Else
                shtSheet.SetActiveCell(intRow, intCol + 1)
            End If
        ElseIf e.Modifiers = Keys.Control And e.KeyCode = Keys.F Then
            ' The main form's search string is cleared before each Ctrl+F search.
            frmTaxProMainForm.strSearchString = ""
            SearchInSpreadSheet(sender, Keys.F)
        End If
    End Sub

#End Region

End Class
