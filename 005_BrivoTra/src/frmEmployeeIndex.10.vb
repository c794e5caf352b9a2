' Handles the Add, Update and Cancel buttons and the address-copy button of the employee master
' form. Add and Update both recheck the user's Employee_Master permission, put the form into edit
' mode and start the blinking save button; Add also enforces licence head-count limits, clears the
' fields and pre-fills the ID, address, retirement age and branch from the selected company row.
' Cancel ends edit mode and reloads the selected employee by re-running the list selection
' handler. The three edit-mode flags below are shared by these handlers: Add and Update set them,
' and Cancel and the copy button read or reset them.
Imports System.Data.SqlClient

Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#Region "Employee"
    'BOOLEAN SWITCHES
    Private blnEmpDetailChanged As Boolean
    ''' <summary>
    ''' Set True when Add or Update starts an edit and False on Cancel.
    ''' </summary>
    Private blnWorkInitialised As Boolean
    ''' <summary>
    ''' While True, the copy-address button refuses to change fields; Add and Update both set it to
    ''' False.
    ''' </summary>
    Private blnDontChangeEmployeemasterInfo As Boolean
    ''' <summary>
    ''' Follows the ReadWrite column of the user's Employee_Master permission row; it is only
    ''' reassigned for non-ADMIN users.
    ''' </summary>
    Private blnEmpReadOnly As Boolean

#End Region

#End Region

#Region "Action when Add Employee Clicks"
    ''' <summary>
    ''' Runs the checks in order (company chosen, permission, licence limit) and stops at the first
    ''' failure, restoring the cursor each time, before any field is cleared.
    ''' </summary>
    Private Sub cmdAddEmployee1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddEmployee1.Click
        ' Any runtime error is logged and jumps to Exit_Handler, so the cursor is always restored
        ' and the shared command released.
        On Error GoTo Error_Handler
        Me.Cursor = Cursors.WaitCursor
        If cboCompanyList.SelectedIndex = -1 Then
            MsgBox("Please select the Organisation / Company.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' For ADMIN users this block is skipped, and intEmployeeAcessStatus keeps whatever value
        ' it already held.
        If UCase(Me.strAccessUserLevel) <> UCase("ADMIN") Then
            If Me.Permissions.Tables(0).Select("Securables=" & CLng(Securable.Employee_Master).ToString & "").Length = 0 Then
                Me.intEmployeeAcessStatus = Access_Status.NO_ACESS
            ElseIf Me.Permissions.Tables(0).Select("Securables=" & CLng(Securable.Employee_Master).ToString & "")(0).Item("ReadWrite") = True Then
                Me.intEmployeeAcessStatus = Access_Status.READ_WRITE_ACCESS
                Me.blnEmpReadOnly = False
            Else
                Me.intEmployeeAcessStatus = Access_Status.READ_ONLY_ACCESS
                Me.blnEmpReadOnly = True
            End If
        End If

        ' A status of 2 or 3 blocks the add unless the main form reports admin level.
        If (Me.intEmployeeAcessStatus = 3 Or Me.intEmployeeAcessStatus = 2) And TPFormMain.blnAdminLevel = False Then
            MsgBox("You are not authorised User. Contact Your administrator", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Head-count limits apply only when a positive employee strength is set; with zero
        ' strength any number of employees may be added.
        If EmployeeStrength > 0 Then
            ' Counts active employees: rows that are not mapped and whose leaving date is null,
            ' empty or the blank date mask.
            StrSql = "Select Count(*) from [EmployeeInfo] Where (MappedFlag Is Null Or MappedFlag = 0) And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ')"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            Dim NoOfEmployee As Long

            ' A null scalar counts as 0 employees.
            NoOfEmployee = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)
            ' Demo and free licences are capped at MaxEmployeeAllowedInDemo; for example, with a
            ' cap of 25, the add is refused once 25 active employees exist.
            If LicenseType = License_Type.DEMO_ACTIVE Or LicenseType = License_Type.LIC_FREE Then
                If NoOfEmployee >= MaxEmployeeAllowedInDemo Then
                    MsgBox("In Free Verion of " & Application.ProductName & " You can build the Master Details of only " & MaxEmployeeAllowedInDemo.ToString & " Employees. For License Version or more employee contact Bluefield Softworks. 000-5550100 ", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

            ElseIf LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Then
                If EmployeeStrength > 0 Then
                    ' Licensed versions allow 5% over the strength, rounded down: strength 100
                    ' gives 100 + Int(5) = 105, strength 30 gives 30 + Int(1.5) = 31; the add is
                    ' refused once the count reaches that figure.
                    If NoOfEmployee >= EmployeeStrength + Int(EmployeeStrength * (5 / 100)) Then
                        MsgBox("You can build Employee Master of " & (EmployeeStrength + Int(EmployeeStrength * (5 / 100))).ToString & " Employees. To increase Employee Strength contact Bluefield Softworks." & vbCrLf & "Ph.:000-5550100", MsgBoxStyle.Information)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If

            Else
                ' Any other licence type ends the add silently.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        blnWorkInitialised = True
        blnDontChangeEmployeemasterInfo = False
        strEmployeeIDPrefix = ""
        blnNewEmployee = True
        ' Bold text and the Button5 image mark the Save and Cancel buttons as active; Cancel
        ' restores Regular text and the Button6 image.
        cmdAddUpdateEmployee1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        cmdCancel1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        cmdAddUpdateEmployee1.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        cmdCancel1.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage

        Call ChangeBackColorOfEmpFrmeControls(True)

        Call ClearEmpInfo()
        ' DropDown style lets the user type a group or location that is not in the list.
        cboEmpGroup.DropDownStyle = ComboBoxStyle.DropDown
        cboWorkingAt.DropDownStyle = ComboBoxStyle.DropDown
        cboPayscaleRange.SelectedIndex = -1

        ' A null DeductorType becomes "-1", which is non-zero, so the payscale field is shown in
        ' that case too.
        If IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorType")), "-1", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorType")) <> 0 Then
            lblPayscale.Visible = True
            cboPayscaleRange.Visible = True
        End If

        ' Resets the code-generation adapter and table before a fresh ID is built for this
        ' employee.
        adCodeGeneration = Nothing
        CodeGeneration.Clear()

        ' The assessee number is taken before GenerateEmpId runs.
        intEmployeeAssesseeNo = frmDeducteeIndex.GenerateAssesseeNo
        Call GenerateEmpId()

        txtEmployeeId.Focus()
        ' When the company's PopulateCommAddr is 1 (null counts as 0), its address row pre-fills
        ' the employee's communication address, with each null column becoming an empty string.
        If IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("PopulateCommAddr")), 0, cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("PopulateCommAddr")) = 1 Then
            txtEmpAddr1.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("Address1")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("Address1"))
            txtEmpAddr2.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("Address2")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("Address2"))
            txtEmpAddr3.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("Address3")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("Address3"))
            txtEmpCity.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("City")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("City"))
            cboEmpState.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("State")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("State"))
            txtEmpPIN.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("PIN")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("PIN"))
            txtEmpDistrict.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("District")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("District"))
        End If

        ' This prefix-based ID is built only when FeaturesCollection has no row whose FeatureID
        ' equals the encrypted EMPLOYEE_ID_PREFIX value.
        If TPFormMain.FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(CShort(Feature.EMPLOYEE_ID_PREFIX).ToString) & "'").Length = 0 Then
            ' A null company prefix falls back to "E-".
            TPFormMain.strEmployeeIDPrefix = IIf(IsDBNull(Me.cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("EmployeeIDPrefix")), "E-", Me.cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("EmployeeIDPrefix"))

            Dim lngLenOfEmployeeIdPrefix As Long = Len(Trim(TPFormMain.strEmployeeIDPrefix))
            ' Automatic numbering runs only when the company's GenerateEmployeeID is 1; otherwise
            ' the ID box is left as GenerateEmpId set it.
            If IIf(IsDBNull(Me.cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("GenerateEmployeeID")), 0, Me.cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("GenerateEmployeeID")) = 1 Then
                If LicenseUserId = "licensee@customer.example" Or LicenseTPCRN = "1000000001" Then
                    ' Strips backticks, cuts the prefix off each EmpID and takes the largest
                    ' remaining number: with prefix "E-" (length 2) and EmpID "E-17", SUBSTRING
                    ' from 3 for 4 - 2 characters gives 17, so the new ID becomes "E-18"; no rows
                    ' yields null and "E-1".
                    StrSql = "Select Max( Cast(SUBSTRING(Replace(EmpID,'`','')," & lngLenOfEmployeeIdPrefix + 1 & ",Len(Replace(EmpID,'`',''))-" & lngLenOfEmployeeIdPrefix.ToString & ") as bigint)) From [EmployeeInfo] Where DeductorID=@DeductorID"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", Me.cboCompanyList.Items(Me.cboCompanyList.SelectedIndex).Item(0))
                    If IsDBNull(sqlCmdTPForms.ExecuteScalar) Then
                        Me.txtEmployeeId.Text = Trim(TPFormMain.strEmployeeIDPrefix) & "1"
                    Else
                        Me.txtEmployeeId.Text = Trim(TPFormMain.strEmployeeIDPrefix) & (sqlCmdTPForms.ExecuteScalar + 1).ToString
                    End If
                Else
                    ' For other licence identities the next number is the company's employee count
                    ' plus one: 12 employees gives "E-13".
                    StrSql = ("Select Count(EmployeeID) From [EmployeeInfo] Where DeductorID=@DeductorID")
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", Me.cboCompanyList.Items(Me.cboCompanyList.SelectedIndex).Item(0))
                    If IsDBNull(sqlCmdTPForms.ExecuteScalar) Then
                        Me.txtEmployeeId.Text = Trim(TPFormMain.strEmployeeIDPrefix) & "1"
                    Else
                        Me.txtEmployeeId.Text = Trim(TPFormMain.strEmployeeIDPrefix) & (sqlCmdTPForms.ExecuteScalar + 1).ToString
                    End If
                End If
            End If
        End If
        ' Retirement age is copied from the company row's RetiermentAge column, or left blank when
        ' null.
        txtRetirementAge.Text = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("RetiermentAge")), "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("RetiermentAge"))
        cboPaymentType.SelectedIndex = 0
        ' A single rotation pattern is selected automatically.
        If cboRotationPattern1.Items.Count = 1 Then
            cboRotationPattern1.SelectedIndex = 0
        End If

        ' A branch chosen in the search box above index 0 pre-fills both the branch and the
        ' working-at fields.
        If cboSearchBranch.SelectedIndex > 0 Then
            cboBranch.Text = cboSearchBranch.Text
            cboWorkingAt.Text = cboBranch.Text
        End If
        ' With a code generation type in force (feature 1), the code is built from its settings
        ' in place of the prefix ID.
        If frmOrganisationIndex.EmployeeCodeGenerationType = 1 Or frmOrganisationIndex.EmployeeCodeGenerationType = 2 Then
            Call GenerateEmployeeCodeDynamically()
        End If
        ' The timer blinks the save button until Cancel turns it off.
        Me.timBlinkAddUpdateButton.Enabled = True
' Shared by the success and error paths: clears the shared SQL text and command, closes the reader
' only if it is still open, and restores the cursor.
Exit_Handler:
        StrSql = vbNullString
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms IsNot Nothing AndAlso Not (sqlReaderTPForms.IsClosed) Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
Error_Handler:
        Call LogError(Err.Description, "cmdAddEmployee1_Click", True)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' The hover and leave effects apply only when the colour theme is on.
    ''' </summary>
    Private Sub cmdAddEmployee1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddEmployee1.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdAddEmployee1)
        End If
    End Sub
    Private Sub cmdAddEmployee1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddEmployee1.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdAddEmployee1)

        End If
    End Sub
#End Region

#Region "Action when Update Employee clicks"
    ''' <summary>
    ''' Unlike Add, this does not clear fields or set blnNewEmployee; it edits the employee already
    ''' shown, and a negative intEmployeeId means none is selected.
    ''' </summary>
    Private Sub cboUpdateEmployee1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUpdateEmployee1.Click
        On Error GoTo Error_Handler
        Me.Cursor = Cursors.WaitCursor
        If TPFormMain.intEmployeeId < 0 Then
            MsgBox("Select Employee.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Same permission lookup as in Add; ADMIN users keep the stored status.
        If UCase(Me.strAccessUserLevel) <> UCase("ADMIN") Then
            If Me.Permissions.Tables(0).Select("Securables=" & CLng(Securable.Employee_Master).ToString & "").Length = 0 Then
                Me.intEmployeeAcessStatus = Access_Status.NO_ACESS
            ElseIf Me.Permissions.Tables(0).Select("Securables=" & CLng(Securable.Employee_Master).ToString & "")(0).Item("ReadWrite") = True Then
                Me.intEmployeeAcessStatus = Access_Status.READ_WRITE_ACCESS
                Me.blnEmpReadOnly = False
            Else
                Me.intEmployeeAcessStatus = Access_Status.READ_ONLY_ACCESS
                Me.blnEmpReadOnly = True
            End If
        End If

        If (Me.intEmployeeAcessStatus = 3 Or Me.intEmployeeAcessStatus = 2) And TPFormMain.blnAdminLevel = False Then
            MsgBox("You are not authorised User. Contact Your administrator", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        blnWorkInitialised = True
        cmdAddUpdateEmployee1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        cmdCancel1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        cmdAddUpdateEmployee1.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        cmdCancel1.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        blnDontChangeEmployeemasterInfo = False

        Call ChangeBackColorOfEmpFrmeControls(True)

        cboWorkingAt.DropDownStyle = ComboBoxStyle.DropDown
        cboEmpGroup.DropDownStyle = ComboBoxStyle.DropDown

        ' For an employee who already has a leaving date, the date box is locked; under licensed
        ' versions it is unlocked only while the active count is below strength plus 5%, because
        ' clearing the date would return the employee to that count.
        If IsDate(txtEmpLeavingDate.Text) And TPFormMain.EmployeeStrength > 0 Then
            txtEmpLeavingDate.Enabled = False
            txtEmpLeavingDate.BackColor = Color.White

            If TPFormMain.LicenseType = License_Type.LIC_VER Or TPFormMain.LicenseType = License_Type.LIC_MULTICO_VER Then
                StrSql = "Select Count(*) from [EmployeeInfo] Where (MappedFlag Is Null Or MappedFlag = 0) And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ')"
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0

                If CLng(IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)) < TPFormMain.EmployeeStrength + Int(TPFormMain.EmployeeStrength * (5 / 100)) Then
                    txtEmpLeavingDate.Enabled = True
                    txtEmpLeavingDate.BackColor = Color.White
                End If
            End If
        End If

        txtEmployeeId.Focus()
        Me.timBlinkAddUpdateButton.Enabled = True
Exit_Handler:

        StrSql = vbNullString
        sqlCmdTPForms = Nothing
        ' Closes the reader whenever one exists, without checking whether it is already closed as
        ' Add does.
        If (sqlReaderTPForms Is Nothing) = False Then sqlReaderTPForms.Close()
        ' Cleared on every exit, errors included, so the edit starts with no recorded change.
        blnEmpDetailChanged = False
        Me.Cursor = Cursors.Default
        Exit Sub
Error_Handler:
        Call LogError(Err.Description, "frmAI - " & "cmdUpdateEmployee1_ClickEvent", True)
        Resume Exit_Handler
    End Sub

    Private Sub cboUpdateEmployee1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUpdateEmployee1.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cboUpdateEmployee1)
        End If
    End Sub
    Private Sub cboUpdateEmployee1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUpdateEmployee1.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cboUpdateEmployee1)

        End If
    End Sub
#End Region

#Region "Action when Cancel Add or Modify"
    Private Sub cmdCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel1.Click
        On Error GoTo Error_Handler
        Me.Cursor = Cursors.WaitCursor
        ' Stops the blink and returns the buttons to Regular text and the Button6 image, undoing
        ' the edit-mode look set by Add and Update.
        Me.timBlinkAddUpdateButton.Enabled = False
        cmdAddUpdateEmployee1.Text = "Click to &Save Record"
        cmdAddUpdateEmployee1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdCancel1.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdAddUpdateEmployee1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        cmdCancel1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        blnWorkInitialised = False
        blnNewEmployee = False
        ' Re-running the list selection handler reloads the selected employee, discarding unsaved
        ' edits.
        Call lstAssesseeDisplay_SelectedIndexChanged(sender, e)

        ' Resets these labels to black, clearing any colour they were given during the edit.
        lblEjoinDate.ForeColor = Color.Black
        lblEDept.ForeColor = Color.Black
        lblEdesignation.ForeColor = Color.Black
        lblEClass.ForeColor = Color.Black

Exit_Handler:
        Me.Cursor = Cursors.Default
        Exit Sub
Error_Handler:
        Call LogError(Err.Description, "cmdCancel1_Click", True)

        Resume Exit_Handler
    End Sub
#End Region

    ''' <summary>
    ''' Copies the communication address, including state, into the residential address fields
    ''' unless master information is locked.
    ''' </summary>
    Private Sub btnCopyAddrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyAddrs.Click
        If blnDontChangeEmployeemasterInfo = True Then
            MsgBox("Master Information is currently locked.", MsgBoxStyle.Information)
            Exit Sub
        End If

        txtEmpResAddr1.Text = txtEmpAddr1.Text
        txtEmpResAddr2.Text = txtEmpAddr2.Text
        txtEmpResAddr3.Text = txtEmpAddr3.Text
        txtEmpresCity.Text = txtEmpCity.Text
        txtEmpResPin.Text = txtEmpPIN.Text
        txtEmpResDistrict.Text = txtEmpDistrict.Text
        cboEmpResState.Text = cboEmpState.Text
    End Sub


End Class
