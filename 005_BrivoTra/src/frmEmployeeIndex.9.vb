' Employee-index part of the form: it picks the next employee number, resets and locks or unlocks
' the employee detail controls, and handles the search and filter dropdowns and the work-status
' dropdown. Choosing a filter condition rebuilds cboFliterOn and selects its first entry. That
' selection is passed to the branch handler, which reloads the employee list through
' LoadEmployeeList. The flags blnFormLoadInprogress and blnOrganisationDataLoadInProgress make
' these handlers exit while data is being loaded. intEmployeeId is shared by all of these:
' GenerateEmpId sets it, ClearEmpInfo sets it to 0, and the work-status handler refuses to write
' while it is 0.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FarPoint.Win

Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses can attach to these controls, as
    ''' cboAssignWorkStatus's handler does further down.
    ''' </summary>
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents chkDoNotComputeMLWF As System.Windows.Forms.CheckBox
    Friend WithEvents cboRotationPattern1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUAN As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpRemark As System.Windows.Forms.TextBox
    Friend WithEvents txtAttendanceID As System.Windows.Forms.TextBox
    Friend WithEvents chkPhysicallyHandicapped As System.Windows.Forms.CheckBox
    Friend WithEvents txtDisbilityPercent As System.Windows.Forms.TextBox

    ''' <summary>
    ''' While True, cboFlterCondition_SelectedIndexChanged exits at once and leaves cboFliterOn
    ''' untouched.
    ''' </summary>
    Dim blnFormLoadInprogress As Boolean
    ''' <summary>
    ''' Set to False by ClearEmpInfo when the employee fields are reset.
    ''' </summary>
    Dim blnPFDetailsPresent As Boolean

    ''' <summary>
    ''' While True, the branch, filter-value and work-status handlers exit, so loading the
    ''' organisation does not reload the list or write to the database.
    ''' </summary>
    Dim blnOrganisationDataLoadInProgress As Boolean
    ''' <summary>
    ''' Cleared to an empty string by ClearEmpInfo along with the other per-employee values.
    ''' </summary>
    Public strEmployeeName As String
    ' Start of Employee Index Section
    Sub GenerateEmpId()
        'On Error GoTo L1
        StrSql = "Select Max(EmployeeId) From [EmployeeInfo]"

        ' The connection is checked before the command is built on cnTpForms.
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)


        ' Max over an empty table gives SQL NULL, which ExecuteScalar returns as DBNull, so
        ' numbering then starts at 1.
        If IsDBNull(sqlCmdTPForms.ExecuteScalar) = True Then
            intEmployeeId = 1

        Else
            ' The query runs a second time here, and its Object result is added to 1 through late
            ' binding.
            intEmployeeId = sqlCmdTPForms.ExecuteScalar + 1

        End If

' Clears the shared SQL text and command so later callers start from nothing.
L0:     StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Exit Sub
L1:     LogError(Err.Description, "frmAI - GenerateEmpId", True)
        'Resume L0
    End Sub

    ''' <summary>
    ''' Puts every employee field back to its blank state and sets intEmployeeId and
    ''' intEmployeeAssesseeNo to 0, the value the work-status handler reads as no employee selected.
    ''' Setting SelectedIndex to -1 leaves a combo box with no selection.
    ''' </summary>
    Private Sub ClearEmpInfo()
        ' On Error GoTo L1
        strEmployeeName = ""
        intEmployeeId = 0
        intEmployeeAssesseeNo = 0

        lblAge.Text = ""

        txtEmpAddr1.Text = Nothing
        txtEmpAddr2.Text = Nothing
        txtEmpAddr3.Text = Nothing
        txtEmpCity.Text = Nothing
        txtEmpCellNo.Text = Nothing
        cboDepartment.SelectedIndex = -1
        cboDesignation.SelectedIndex = -1
        txtEmpDistrict.Text = Nothing
        txtEmpEmail.Text = Nothing
        txtEmpFirstName.Text = Nothing
        txtempJoinDate.Text = ""
        txtEmpLastName.Text = Nothing
        txtEmpLeavingDate.Text = ""
        txtEmpMiddleName.Text = Nothing
        txtEmpPAN.Text = Nothing
        txtEmppassword.Text = Nothing
        txtEmpPhone.Text = Nothing
        txtEmpPIN.Text = ""
        txtEmpRemark.Text = Nothing
        txtEmpSTDCode.Text = Nothing
        txtEmployeeSrNo.Text = Nothing
        txtUAN.Text = ""
        txtAadhaarNo.Text = ""
        txtAadhaarName.Text = ""
        txtCostCenterName.Text = ""
        txtCostCenterNo.Text = ""
        mskProbationDate.Text = ""
        mskConfirmationDate.Text = ""

        mskEmpDOB.Text = ""
        txtNameOnCheck.Text = Nothing
        cboEmpGroup.SelectedIndex = -1
        cboEmpResStatus.SelectedIndex = -1
        cboEmpSex.SelectedIndex = -1
        cboEmpState.SelectedIndex = -1
        txtEmpFatherName.Text = Nothing
        txtEmployeeId.Text = Nothing
        txtRetirementAge.Text = Nothing
        cboClass.SelectedIndex = -1
        cboBranch.SelectedIndex = -1
        cboWorkingAt.SelectedIndex = -1
        cboEmployementType.SelectedIndex = -1
        cboRotationPattern1.SelectedIndex = -1
        cboAssignWorkStatus.SelectedIndex = -1
        cboPaymentType.SelectedIndex = -1
        cboWeeklyOff.SelectedIndex = -1
        cboMaritalStatus.SelectedIndex = -1

        picEmployeePhoto.BackgroundImage = Nothing
        picEmployeePhoto.BackgroundImageLayout = ImageLayout.Stretch

        chkByCash.Checked = False
        chkbyCheque.Checked = False
        chkByETransfer.Checked = False
        chkONHold.Checked = False
        chkDoNotComputePT.Checked = False
        chkDoNotComputeMLWF.Checked = False
        chkDoNotEmailPayslip.Checked = False
        chkPhysicallyHandicapped.Checked = False
        chkUnregisteredEmployee.Checked = False
        chkABRYEligible.Checked = False
        cboNamePrefix.SelectedIndex = -1

        txtEmailMonths.Text = Nothing
        txtEmpResAddr1.Text = Nothing
        txtEmpResAddr2.Text = Nothing
        txtEmpResAddr3.Text = Nothing
        txtEmpresAddr4.Text = Nothing
        cboEmpResState.SelectedIndex = -1
        txtEmpresCity.Text = Nothing
        txtEmpResDistrict.Text = Nothing
        txtEmpResPin.Text = Nothing
        txtEAttPassword.Text = Nothing
        txtAttendanceID.Text = Nothing
        mskShiftDate.Text = ""
        txtDisbilityPercent.Text = Nothing
        mskPFApplicabledate.Text = ""
        txtEAttPassword.PasswordChar = ""
        ' Only admin-level users can type in the attendance password box once the form has been
        ' cleared.
        If blnAdminLevel = False Then
            txtEAttPassword.ReadOnly = True
        Else
            txtEAttPassword.ReadOnly = False
        End If

        txtWorkProfile.Text = Nothing
        txtProjectWork.Text = Nothing
        ' ClearRange starts at row 0, column 1, so the first column is kept; the final True clears
        ' data only and keeps cell formatting. The size comes from the non-empty row and column
        ' counts.
        sprYearlyPaymentSummary_Sheet1.ClearRange(0, 1, sprYearlyPaymentSummary_Sheet1.NonEmptyRowCount, sprYearlyPaymentSummary_Sheet1.NonEmptyColumnCount, True)
        chkShiftApplicable.Visible = False
        chkShiftApplicable.Checked = False
        lblPayscale.Visible = False
        cboPayscaleRange.Text = ""
        cboPayscaleRange.Visible = False
        lblPayScaleRange.Visible = False

        grpDeductions.Visible = False
        lnkDeductions.Visible = False
        blnPFDetailsPresent = False
        ' Same clearing as the payment summary, except the width is the full ColumnCount rather
        ' than the non-empty column count.
        sprDeductions_Sheet1.ClearRange(0, 1, sprDeductions_Sheet1.NonEmptyRowCount, sprDeductions_Sheet1.ColumnCount, True)

        ' These two combos are set back to DropDownList, so after a clear only listed items can be
        ' chosen and no free text can be typed.
        cboEmpGroup.DropDownStyle = ComboBoxStyle.DropDownList
        cboWorkingAt.DropDownStyle = ComboBoxStyle.DropDownList

        ' The same flag was already reset a few lines above; both assignments give the same
        ' result.
        blnPFDetailsPresent = False

        ' The checkbox is shown only when the first features table has a row whose FeatureID
        ' equals the encrypted form of 6, and the organisation form's varRUSDA is Show_A. VB's And
        ' evaluates both sides every time.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(6.ToString) & "'").Length > 0 And frmOrganisationIndex.varRUSDA = frmOrganisationIndex.RUSDA.Show_A Then
            chkUnregisteredEmployee.Visible = True
        Else
            chkUnregisteredEmployee.Visible = False
        End If

        ' Clearing the text leaves the category combo with no visible value.
        cboCategory.Text = ""

L0:     Exit Sub
L1:     LogError(Err.Description, "frmAI - ClearEmpInfo", True)
        'Resume L0
    End Sub

    ''' <summary>
    ''' Turns editing of the employee detail controls on or off with a single flag and then forces a
    ''' white background on them. Because the colour is set whatever the flag is, disabled controls
    ''' are also painted white.
    ''' </summary>
    Private Sub ChangeBackColorOfEmpFrmeControls(ByVal blnEnabledFlag As Boolean)
        'On Error GoTo L1
        txtAttendanceID.Enabled = blnEnabledFlag
        txtEmployeeSrNo.Enabled = blnEnabledFlag
        txtEmpFatherName.Enabled = blnEnabledFlag
        txtEmpFirstName.Enabled = blnEnabledFlag
        txtEmpMiddleName.Enabled = blnEnabledFlag
        txtEmpLastName.Enabled = blnEnabledFlag
        txtEmpAddr1.Enabled = blnEnabledFlag
        txtEmpAddr2.Enabled = blnEnabledFlag
        txtEmpAddr3.Enabled = blnEnabledFlag
        txtEmpCity.Enabled = blnEnabledFlag
        txtEmpCellNo.Enabled = blnEnabledFlag
        txtEmpDistrict.Enabled = blnEnabledFlag
        txtEmpEmail.Enabled = blnEnabledFlag
        txtempJoinDate.Enabled = blnEnabledFlag
        txtEmpLeavingDate.Enabled = blnEnabledFlag
        ' PAN is locked with ReadOnly instead of Enabled, so when locked its text can still be
        ' selected.
        txtEmpPAN.ReadOnly = Not blnEnabledFlag
        txtEmppassword.Enabled = blnEnabledFlag
        txtEmpPhone.Enabled = blnEnabledFlag
        txtEmpPIN.Enabled = blnEnabledFlag
        txtUAN.Enabled = blnEnabledFlag
        txtAadhaarNo.Enabled = blnEnabledFlag
        txtAadhaarName.Enabled = blnEnabledFlag
        txtCostCenterName.Enabled = blnEnabledFlag
        txtCostCenterNo.Enabled = blnEnabledFlag
        mskProbationDate.Enabled = blnEnabledFlag
        mskConfirmationDate.Enabled = blnEnabledFlag
        txtEmpRemark.Enabled = blnEnabledFlag
        txtEmpSTDCode.Enabled = blnEnabledFlag
        mskEmpDOB.Enabled = blnEnabledFlag
        txtEmployeeId.Enabled = blnEnabledFlag
        txtNameOnCheck.Enabled = blnEnabledFlag
        cboNamePrefix.Enabled = blnEnabledFlag
        cboBranch.Enabled = blnEnabledFlag
        cboPaymentType.Enabled = blnEnabledFlag
        chkDoNotComputePT.Enabled = blnEnabledFlag
        chkDoNotComputeMLWF.Enabled = blnEnabledFlag
        chkUnregisteredEmployee.Enabled = blnEnabledFlag
        chkABRYEligible.Enabled = blnEnabledFlag
        cboWeeklyOff.Enabled = blnEnabledFlag
        txtDisbilityPercent.Enabled = blnEnabledFlag
        chkPhysicallyHandicapped.Enabled = blnEnabledFlag
        cboMaritalStatus.Enabled = blnEnabledFlag
        cboEmpResStatus.Enabled = blnEnabledFlag
        cboEmpState.Enabled = blnEnabledFlag
        cboEmpResState.Enabled = blnEnabledFlag
        cboDepartment.Enabled = blnEnabledFlag
        cboDesignation.Enabled = blnEnabledFlag
        cboClass.Enabled = blnEnabledFlag
        cboEmpGroup.Enabled = blnEnabledFlag
        cboEmpSex.Enabled = blnEnabledFlag
        cboEmployementType.Enabled = blnEnabledFlag
        cboRotationPattern1.Enabled = blnEnabledFlag
        cboWorkingAt.Enabled = blnEnabledFlag
        cboCategory.Enabled = blnEnabledFlag
        txtEmpResAddr1.Enabled = blnEnabledFlag
        txtEmpResAddr2.Enabled = blnEnabledFlag
        txtEmpResAddr3.Enabled = blnEnabledFlag
        txtEmpresAddr4.Enabled = blnEnabledFlag
        txtEmpresCity.Enabled = blnEnabledFlag
        txtEmpResDistrict.Enabled = blnEnabledFlag
        txtEmpResPin.Enabled = blnEnabledFlag
        cboEmpResState.Enabled = blnEnabledFlag
        txtEAttPassword.Enabled = blnEnabledFlag
        txtRetirementAge.Enabled = blnEnabledFlag
        mskShiftDate.Enabled = blnEnabledFlag
        mskPFApplicabledate.Enabled = blnEnabledFlag

        ' Background colours are set after the Enabled changes and do not depend on the flag.
        ' cboPayscaleRange is coloured here but is never enabled or disabled in this method.
        txtEmployeeSrNo.BackColor = Color.White
        txtAttendanceID.BackColor = Color.White
        txtEmpResAddr1.BackColor = Color.White
        txtEmpResAddr2.BackColor = Color.White
        txtEmpResAddr3.BackColor = Color.White
        txtEmpresAddr4.BackColor = Color.White
        txtEmpresCity.BackColor = Color.White
        txtEmpResDistrict.BackColor = Color.White
        txtEmpResPin.BackColor = Color.White
        txtDisbilityPercent.BackColor = Color.White
        txtEmpFatherName.BackColor = Color.White
        txtEmpAddr1.BackColor = Color.White
        txtEmpAddr2.BackColor = Color.White
        txtEmpAddr3.BackColor = Color.White
        txtEmpCity.BackColor = Color.White
        txtEmpCellNo.BackColor = Color.White
        txtEmpDistrict.BackColor = Color.White
        txtEmpEmail.BackColor = Color.White
        txtEmpFirstName.BackColor = Color.White
        txtempJoinDate.BackColor = Color.White
        txtEmpLastName.BackColor = Color.White
        txtEmpLeavingDate.BackColor = Color.White
        txtEmpMiddleName.BackColor = Color.White
        txtEmpPAN.BackColor = Color.White
        txtEmppassword.BackColor = Color.White
        txtEmpPhone.BackColor = Color.White
        txtEmpPIN.BackColor = Color.White
        txtUAN.BackColor = Color.White
        txtAadhaarNo.BackColor = Color.White
        txtAadhaarName.BackColor = Color.White
        txtCostCenterName.BackColor = Color.White
        txtCostCenterNo.BackColor = Color.White
        mskProbationDate.BackColor = Color.White
        mskConfirmationDate.BackColor = Color.White
        txtEmpRemark.BackColor = Color.White
        txtEmpSTDCode.BackColor = Color.White
        mskEmpDOB.BackColor = Color.White
        txtEmployeeId.BackColor = Color.White
        txtNameOnCheck.BackColor = Color.White
        txtEAttPassword.BackColor = Color.White
        txtRetirementAge.BackColor = Color.White
        mskShiftDate.BackColor = Color.White
        cboNamePrefix.BackColor = Color.White
        mskPFApplicabledate.BackColor = Color.White
        cboEmpGroup.BackColor = Color.White
        cboEmpSex.BackColor = Color.White
        cboEmpResStatus.BackColor = Color.White
        cboBranch.BackColor = Color.White
        cboWorkingAt.BackColor = Color.White
        cboDepartment.BackColor = Color.White
        cboDesignation.BackColor = Color.White
        cboClass.BackColor = Color.White
        cboEmpState.BackColor = Color.White
        cboEmployementType.BackColor = Color.White
        cboPayscaleRange.BackColor = Color.White
        cboEmpResState.BackColor = Color.White
        cboPaymentType.BackColor = Color.White
        cboWeeklyOff.BackColor = Color.White
        cboMaritalStatus.BackColor = Color.White
        cboCategory.BackColor = Color.White
L0:     Exit Sub
L1:     LogError(Err.Description, "frmAI - ChangeBackColorOfEmpFrmeControls", True)
        'Resume L0
    End Sub
    ' End of Employee Index Section
    Private Sub cboSearchBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearchBranch.SelectedIndexChanged
        ' The list is reloaded only when both a branch and a company are selected and no
        ' organisation load is running.
        If cboSearchBranch.SelectedIndex = -1 Or cboCompanyList.SelectedIndex = -1 Or blnOrganisationDataLoadInProgress = True Then Exit Sub
        LoadEmployeeList()
    End Sub

    ''' <summary>
    ''' Rebuilds the value list for the chosen filter condition, always with "(ALL)" first. Indexes
    ''' 0 to 6 copy the items of the matching detail combo.
    ''' </summary>
    Private Sub cboFlterCondition_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFlterCondition.SelectedIndexChanged
        'On Error GoTo L1
        If cboFlterCondition.SelectedIndex = -1 Or blnFormLoadInprogress = True Then Exit Sub
        cboFliterOn.Items.Clear()
        cboFliterOn.Items.Add("(ALL)")

        Dim intCnt As Integer
        ' Select Case uses the first matching case, so the two Count-based cases apply only when
        ' they land past 6. With 10 conditions, index 8 lists the genders and index 9 lists
        ' today's date. With 8 conditions, Count-2 is 6 and Case 6 wins. The -1 branch is never
        ' reached, because of the early exit above.
        Select Case cboFlterCondition.SelectedIndex
            Case 0, -1
                For intCnt = 0 To cboWorkingAt.Items.Count - 1
                    ' Each item is indexed and only its first column is added; the group combo's
                    ' items below are added whole.
                    cboFliterOn.Items.Add(cboWorkingAt.Items(intCnt)(0))
                Next
            Case 1
                For intCnt = 0 To cboEmpGroup.Items.Count - 1
                    cboFliterOn.Items.Add(cboEmpGroup.Items(intCnt))
                Next
            Case 2
                For intCnt = 0 To cboClass.Items.Count - 1
                    cboFliterOn.Items.Add(cboClass.Items(intCnt)(0))
                Next
            Case 3
                For intCnt = 0 To cboDepartment.Items.Count - 1
                    cboFliterOn.Items.Add(cboDepartment.Items(intCnt)(0))
                Next
            Case 4
                For intCnt = 0 To cboDesignation.Items.Count - 1
                    cboFliterOn.Items.Add(cboDesignation.Items(intCnt)(0))
                Next
            Case 5
                For intCnt = 0 To cboEmployementType.Items.Count - 1
                    cboFliterOn.Items.Add(cboEmployementType.Items(intCnt)(0))
                Next
            Case 6
                For intCnt = 0 To cboAssignWorkStatus.Items.Count - 1
                    cboFliterOn.Items.Add(cboAssignWorkStatus.Items(intCnt)(0))
                Next
            Case cboFlterCondition.Items.Count - 2
                cboFliterOn.Items.Add("Female")
                cboFliterOn.Items.Add("Male")
            Case cboFlterCondition.Items.Count - 1
                ' The date condition removes "(ALL)", so today's date in dd/MM/yyyy form is the
                ' only choice.
                cboFliterOn.Items.Clear()
                cboFliterOn.Items.Add(Format(Today, "dd/MM/yyyy").ToString)
        End Select
        ' Selecting index 0 raises cboFliterOn_SelectedIndexChanged, which reloads the employee
        ' list straight away.
        If cboFliterOn.Items.Count > 0 Then cboFliterOn.SelectedIndex = 0

' The cursor is reset to the default on the way out.
L0:     Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "cboFlterCondition_SelectedIndexChanged", True)
        'Resume L0
    End Sub

    ''' <summary>
    ''' Passes a change of filter value to the branch handler, which checks again that a branch and
    ''' company are selected before reloading.
    ''' </summary>
    Private Sub cboFliterOn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFliterOn.SelectedIndexChanged
        If cboFliterOn.SelectedIndex = -1 Or blnOrganisationDataLoadInProgress = True Then Exit Sub
        cboSearchBranch_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Stores the chosen work status for the current employee in the current financial year. A
    ''' delete and an insert run in one batch, so each organisation, employee and year keeps a
    ''' single row.
    ''' </summary>
    Private Sub cboAssignWorkStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssignWorkStatus.SelectedIndexChanged
        ' On Error GoTo L1
        If cboAssignWorkStatus.SelectedIndex = -1 Or blnOrganisationDataLoadInProgress = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Nothing is written if the employee list is empty or no employee is loaded; ClearEmpInfo
        ' leaves intEmployeeId at 0.
        If lstAssesseeDisplay.Items.Count = 0 Or intEmployeeId = 0 Then MsgBox("Select Employee", MsgBoxStyle.Information) : Me.Cursor = Cursors.Default : Exit Sub
        ' The organisation and employee numbers are joined into the SQL text as integers. The year
        ' and status are passed as parameters, and @Fy is used by both statements through one
        ' parameter.
        StrSql = "Delete From [Work Status Info] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString & " And Fy=@Fy"
        StrSql = StrSql & vbNewLine & "Insert Into [Work Status Info] (DeductorAssesseeNo,EmployeeID,Fy,WorkStatus)" & " Values (" & intOrganisationAssesseeNo.ToString & "," & intEmployeeId.ToString & ",@Fy,@WorkStatus)"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' Left keeps at most the first four characters of strFY, so only that prefix is stored as
        ' the year; a shorter value is stored whole.
        sqlCmdTPForms.Parameters.AddWithValue("@Fy", Strings.Left(strFY, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@WorkStatus", cboAssignWorkStatus.Text)
        sqlCmdTPForms.ExecuteNonQuery()
        StrSql = Nothing
        sqlCmdTPForms = Nothing
' The wait cursor set at the start is reset here once the batch has run.
L0:     Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "cboAssignWorkStatus_SelectedIndexChanged", True)
        'Resume L0
    End Sub

End Class
