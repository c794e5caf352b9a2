Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the organisation entered or changed, then lists and shows it again as saved.
    ''' </summary>
    Private Sub cmdAddUpdateDeductor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddUpdateDeductor1.Click
        ' Any error jumps to L1, which logs it and resumes at L0, so the wait cursor is always
        ' reset.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        ' The lock is cleared by StartDeductorWork, so saving is possible only after New or Update
        ' has been pressed.
        If blnDontChangeDeductorMasterInfo Then
            MsgBox("Master Information is currently locked.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The three name parts are tested together: a name is refused only when all of them are
        ' blank or spaces.
        If Trim(txtFirstName.Text & txtMiddleName.Text & txtLastName.Text) = "" Then
            MsgBox("Name filed can not keep blank.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        SaveDeductorInfo()
        ' After saving, edit mode ends. The blinking stops, the caption returns, the grids are
        ' protected again, and clearing blnWorkInitialised lets New, Update, Find and the search
        ' lists work again.
        timBlinkAddUpdateButton.Enabled = False
        cmdAddUpdateDeductor1.Text = "Click to &Save Record"
        LockOrganizationIndex(True)
        blnWorkInitialised = False
        ' A new organisation only reloads the list and is not selected in it afterwards.
        If blnNewDeductor Then
            blnNewDeductor = False
            LoadCompanyList()
        Else
            ' The list is built again, so that it shows the saved name, and the organisation is
            ' picked again from it.
            Dim lnDeductorId As Long = intDeductorId
            LoadCompanyList()
            ' Items are matched on the number in their first column. For ID 7, the item whose
            ' first column reads "7" is selected and every other item is deselected.
            For Each itmOrg As ListViewItem In lstAssesseeDisplay.Items
                itmOrg.Selected = (Val(itmOrg.SubItems(0).Text) = lnDeductorId)
            Next
        End If
L0:     Me.Cursor = Cursors.Default
        Exit Sub
' Err.Description is logged, and Resume L0 also clears the error state before the cursor is reset.
L1:     LogError(Err.Description, "frmAI - cmdAddUpdateDeductor1_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Drops what was typed and shows the selected organisation as stored.
    ''' </summary>
    Private Sub cmdDeductorCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeductorCancel.Click
        On Error GoTo L1
        ' This ends edit mode in the same steps as a save, but nothing is written. A half-entered
        ' new organisation is dropped by clearing blnNewDeductor.
        timBlinkAddUpdateButton.Enabled = False
        cmdAddUpdateDeductor1.Text = "Click to &Save Record"
        LockOrganizationIndex(True)
        blnWorkInitialised = False
        blnNewDeductor = False
        ' The list's selection handler is called directly, with this button's arguments, to show
        ' the selected organisation again.
        lstAssesseeDisplay_SelectedIndexChanged(sender, e)
L0:     Exit Sub
L1:     LogError(Err.Description, "frmAI - cmdDeductorCancel_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Starts a new organisation: empty fields under the next deductor ID and assessee number, open for Add / Update.
    ''' </summary>
    Private Sub cmdNewDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewDeductor.Click
        On Error GoTo L1
        If Not CanStartDeductorWork() Then Exit Sub
        ClearDeductorDetails()
        CheckDatabaseConnection()
        ' The next ID is the highest DeductorId plus one, or 1 for an empty table. For example, a
        ' highest ID of 12 gives 13. Nothing is stored under the ID until the organisation is
        ' saved.
        intDeductorId = New SqlClient.SqlCommand("Select IsNull(Max(DeductorId),0)+1 From [DeductorInfo]", cnTpForms).ExecuteScalar
        intDeductorAssesseeNo = frmDeducteeIndex.GenerateAssesseeNo()
        lblOrganisationName.Text = "Organisation Details"
        ' blnNewDeductor makes Add / Update reload the list without reselecting, and Cancel clears
        ' it.
        blnNewDeductor = True
        StartDeductorWork()
L0:     Exit Sub
L1:     LogError(Err.Description, "frmAI - cmdNewDeductor_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Opens the selected organisation's details for changes, saved by Add / Update.
    ''' </summary>
    Private Sub cmdUpdateDeductor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateDeductor1.Click
        If Not CanStartDeductorWork() Then Exit Sub
        ' An assessee number of 0 means no organisation is selected.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation / Company.", MsgBoxStyle.Information)
            Exit Sub
        End If
        StartDeductorWork()
    End Sub

    ''' <summary>
    ''' Returns False while an edit is already open, or when the organisation details are read-only
    ''' for a user who is not an administrator. Each refusal shows its own message.
    ''' </summary>
    Private Function CanStartDeductorWork() As Boolean
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
        ElseIf blnReadOnlyOrgDetails And Not blnAdminLevel Then
            MsgBox("Organisation Details are Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
        Else
            Return True
        End If
        Return False
    End Function

    Private Sub StartDeductorWork()
        ' blnWorkInitialised is what the Find button and the search lists test, so the company
        ' list is not rebuilt while details are being entered.
        blnWorkInitialised = True
        blnDontChangeDeductorMasterInfo = False
        ' Lifts grid protection, so Locked cells can be edited until a save or cancel protects
        ' them again.
        LockOrganizationIndex(False)
        timBlinkAddUpdateButton.Enabled = True
        txtFirstName.Focus()
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        ' The list is not rebuilt while an edit is open.
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        LoadCompanyList()
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter runs Find, and marking the key handled keeps it from reaching the text box.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            cmdFind_Click(sender, e)
        End If
    End Sub

    Private Sub cboSEarchGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSEarchGroup.SelectedIndexChanged, cboSearchOfficeType.SelectedIndexChanged
        ' blnFormLoadInprogress stops the list from being rebuilt while the form sets up these
        ' combos. blnWorkInitialised stops it while an edit is open.
        If Not blnFormLoadInprogress And Not blnWorkInitialised Then LoadCompanyList()
    End Sub

    Private Sub cboSearchBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearchBy.SelectedIndexChanged
        ' The field only matters together with a search text.
        If Not blnFormLoadInprogress And Not blnWorkInitialised And Trim(txtSearch.Text) <> "" Then LoadCompanyList()
    End Sub

#Region "Organisation buttons: the menu commands of the main form"

    ''' <summary>
    ''' Each button calls the main form's handler for the matching menu command, so both paths run
    ''' the same code.
    ''' </summary>
    Private Sub btnOrganisationSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrganisationSettings.Click
        frmTaxProMainForm.OrganisationSettingsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnDeductorSalaryStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeductorSalaryStructure.Click
        frmTaxProMainForm.SalaryStructToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnDeductorPFESICDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeductorPFESICDetails.Click
        frmTaxProMainForm.PFToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub btnTDSAuthorityDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDSAuthorityDetails.Click
        frmTaxProMainForm.TDSAuthorityDetailsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnDeductorPayStructure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeductorPayStructure.Click
        frmTaxProMainForm.ToolStripMenuItem8_Click(sender, e)
    End Sub

    Private Sub btnAttPayDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttPayDetails.Click
        frmTaxProMainForm.mnuMonthlyPaymentDetails_Click(sender, e)
    End Sub

    Private Sub btnSalaryTDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalaryTDS.Click
        frmTaxProMainForm.ToolStripMenuItem12_Click(sender, e)
    End Sub

    Private Sub btnOrganisation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrganisationSettings.MouseHover, btnDeductorSalaryStructure.MouseHover, _
            btnTDSAuthorityDetails.MouseHover, btnDeductorPFESICDetails.MouseHover, btnDeductorPayStructure.MouseHover, btnAttPayDetails.MouseHover, btnSalaryTDS.MouseHover
        ' The hover and leave effects apply only when the colour theme is on.
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(sender)
        End If
    End Sub

    Private Sub btnOrganisation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrganisationSettings.MouseLeave, btnDeductorSalaryStructure.MouseLeave, _
            btnTDSAuthorityDetails.MouseLeave, btnDeductorPFESICDetails.MouseLeave, btnDeductorPayStructure.MouseLeave, btnAttPayDetails.MouseLeave, btnSalaryTDS.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(sender)
        End If
    End Sub

#End Region

#Region "Organisation fields"

    Private Sub txtOrganisation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.GotFocus, txtCellNo.GotFocus, txtDesignation.GotFocus, _
            txtEmail.GotFocus, txtOrganisationCode.GotFocus, txtPAN.GotFocus, txtPIN.GotFocus, txtPhone.GotFocus, txtSTDCode.GotFocus, txtTAN.GotFocus, mskDOB.GotFocus, _
            txtESICLogin.GotFocus, txtESICPassword.GotFocus, txtPFLogin.GotFocus, txtPFPassword.GotFocus
        ' The field gets a highlight when it gains focus, and RestoreBackSetting removes it on
        ' leaving.
        SetBackSetting(CType(sender, Control))
    End Sub

    Private Sub txtOrganisation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.LostFocus, txtCellNo.LostFocus, txtDesignation.LostFocus, _
            txtEmail.LostFocus, txtOrganisationCode.LostFocus, txtPAN.LostFocus, txtPIN.LostFocus, txtPhone.LostFocus, txtSTDCode.LostFocus, txtTAN.LostFocus, mskDOB.LostFocus, _
            txtESICLogin.LostFocus, txtESICPassword.LostFocus, txtPFLogin.LostFocus, txtPFPassword.LostFocus
        RestoreBackSetting(CType(sender, Control))
    End Sub

    Private Sub txtOrganisation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress2.TextChanged, txtCellNo.TextChanged, txtDesignation.TextChanged, _
            txtEmail.TextChanged, txtOrganisationCode.TextChanged, txtPAN.TextChanged, txtPIN.TextChanged, txtPhone.TextChanged, txtSTDCode.TextChanged, txtTAN.TextChanged, mskDOB.TextChanged, _
            txtFirstName.TextChanged, txtMiddleName.TextChanged, txtLastName.TextChanged, txtAddress1.TextChanged, txtAddress3.TextChanged, txtAddress4.TextChanged, _
            cboCity.TextChanged, txtDistrict.TextChanged, cboState.TextChanged, cboStatus.TextChanged, cboResStatus.TextChanged, txtFatherName.TextChanged, _
            txtPRFatherName.TextChanged, txtFactoryNature.TextChanged, txtTANRegNo.TextChanged, cboSex.TextChanged, cboWard.TextChanged, cboAssesseeGroup.TextChanged, _
            cboHeadOfficeList.TextChanged, cboOfficeType.SelectedIndexChanged, cbodeductorType.SelectedIndexChanged
        ' Any edit in these fields marks the organisation details as changed. LoadDeductorInfo
        ' sets the flag back to False after loading.
        blnDeductorDetailChanged = True
    End Sub

    ''' <summary>
    ''' Enter goes to the next field; PAN and TAN take capitals; PIN, STD code, phone and cell
    ''' numbers take digits only; the date takes the shortcuts of GetCustomDate.
    ''' </summary>
    Private Sub txtOrganisation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress2.KeyPress, txtCellNo.KeyPress, txtDesignation.KeyPress, _
            txtEmail.KeyPress, txtOrganisationCode.KeyPress, txtPAN.KeyPress, txtPIN.KeyPress, txtPhone.KeyPress, txtSTDCode.KeyPress, txtTAN.KeyPress, mskDOB.KeyPress
        ' Enter is swallowed and focus moves forward to the next tab-stop control, wrapping around
        ' at the end.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.SelectNextControl(sender, True, True, True, True)
            Exit Sub
        End If
        ' Backspace and other control characters pass through unchanged, so the filters below
        ' never block editing.
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If sender Is txtPAN Or sender Is txtTAN Then
            ' PAN and TAN letters are turned into capitals as they are typed.
            e.KeyChar = Char.ToUpper(e.KeyChar)
        ElseIf sender Is txtPIN Or sender Is txtSTDCode Or sender Is txtPhone Or sender Is txtCellNo Then
            ' A non-digit is replaced by Chr(0) and marked handled, so it never reaches the field.
            If Not Char.IsDigit(e.KeyChar) Then e.KeyChar = Chr(0) : e.Handled = True
        ElseIf sender Is mskDOB Then
            GetCustomDate(mskDOB, e.KeyChar)
            ' After GetCustomDate has seen the key, T, t, + and - are swallowed so they are not
            ' typed into the mask.
            If InStr("Tt+-", e.KeyChar) > 0 Then e.Handled = True
        End If
    End Sub

#End Region

#Region "Branch, sub-branch and bank sheets"

    Private Sub sprBranchInfo_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBranchInfo.EditChange, sprBranchInfo.ComboCloseUp, _
            sprSubBranchDetails.EditChange, sprSubBranchDetails.ComboCloseUp
        ' Branch and sub-branch sheets share one change flag. Closing a cell's combo counts as an
        ' edit, like typing.
        blnBranchDetailsChanged = True
    End Sub

    Private Sub sprBank_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBank.EditChange, sprBank.ComboCloseUp
        blnBankDetailsChanged = True
    End Sub

    ''' <summary>
    ''' Enter moves one column right and wraps to the next row, as on the working-location sheet.
    ''' </summary>
    Private Sub sprBranchInfo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles sprBranchInfo.KeyDown, sprSubBranchDetails.KeyDown, sprBank.KeyDown
        ' Errors in moving the active cell are passed over, so a key press never raises one.
        On Error Resume Next
        Dim shtGrid As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        Dim intRow As Integer = shtGrid.ActiveRowIndex
        Dim intCol As Integer = shtGrid.ActiveColumnIndex
        If e.KeyCode = Keys.Enter Then
            ' In the last column Enter wraps to the first column of the next row. With 5 columns,
            ' row 2 column 4 goes to row 3 column 0; otherwise it goes one column right.
            If intCol >= shtGrid.ColumnCount - 1 Then
                shtGrid.SetActiveCell(intRow + 1, 0)
            Else
                shtGrid.SetActiveCell(intRow, intCol + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tip over a cell names its column.
    ''' </summary>
    Private Sub sprBranchInfo_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprBranchInfo.TextTipFetch, sprSubBranchDetails.TextTipFetch, sprBank.TextTipFetch
        On Error Resume Next
        e.ShowTip = True
        e.View.TextTipAppearance.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        e.View.TextTipAppearance.BackColor = Color.Honeydew
        e.View.TextTipAppearance.ForeColor = Color.BlueViolet
        ' The tip shows the label of the column under the pointer, whatever the cell holds.
        e.TipText = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet.Columns(e.Column).Label
    End Sub

    ''' <summary>
    ''' Export on the grids' menu writes the grid that has focus to a file, as the other lists do
    ''' (Print Sheet works on the same grid).
    ''' </summary>
    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click
        ' Only a grid with focus is exported. Any other focused control does nothing.
        If TypeOf Me.ActiveControl Is FarPoint.Win.Spread.FpSpread Then ExportoExcel(Me.ActiveControl)
    End Sub

#End Region

End Class
