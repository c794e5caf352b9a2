' Handles events on the organisation index form. Buttons and picture boxes first check the licence
' state and the selected organisation, then pass the original sender and event args to menu
' handlers on frmTaxProMainForm. Context menu items add, delete or print rows in whichever spread
' grid has focus. Hover handlers apply a shared colour theme. Timers blink the save button and
' show whether the attendance machine is connected. Module-level flags such as
' blnDeductorDetailChanged, blnWorkingLocationChanged and blnBranchDetailsChanged are set here
' when the user edits data.
Imports BrivoTra.TPFormMain

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three guards in order: an expired demo licence, then no selected organisation
    ''' (intDeductorAssesseeNo = 0), then pending unsaved work (blnWorkInitialised). Only when all
    ''' three pass does it call the main form's PT registration menu handler. Errors jump to L1,
    ''' which logs them and resumes at the exit.
    ''' </summary>
    Private Sub btnDeductorPTRegDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeductorPTRegDetails.Click
        On Error GoTo L1
        If LicenseType = License_Type.DEMO_EXPIRED Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation / Company.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If blnWorkInitialised = True Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        frmTaxProMainForm.PTRegDetailsToolStripMenuItem_Click(sender, e)
L0:     Exit Sub
L1:     LogError(Err.Description, "frmAI - btnDeductorPTRegDetails_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Theme effects are drawn by shared helpers on frmAttaindenceRegForm. They run only while
    ''' blnApplyColorTheme is set, so with the theme off the buttons keep their default look.
    ''' </summary>
    Private Sub btnDeductorPTRegDetails_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeductorPTRegDetails.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnDeductorPTRegDetails)
        End If
    End Sub

    Private Sub btnDeductorPTRegDetails_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeductorPTRegDetails.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnDeductorPTRegDetails)
        End If
    End Sub

    Private Sub cmdAddUpdateDeductor1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddUpdateDeductor1.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdAddUpdateDeductor1)
        End If

    End Sub

    Private Sub cmdAddUpdateDeductor1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddUpdateDeductor1.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdAddUpdateDeductor1)
        End If
    End Sub

    Private Sub cmdDeductorCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeductorCancel.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdDeductorCancel)
        End If
    End Sub

    Private Sub cmdDeductorCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeductorCancel.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdDeductorCancel)
        End If
    End Sub

    ''' <summary>
    ''' The row is inserted into the grid that currently has focus, matched by the control's name.
    ''' When the master information is locked, or the focused control is none of the three grids,
    ''' nothing is changed.
    ''' </summary>
    Private Sub mnuAddRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddRows.Click
        On Error Resume Next
        If blnDontChangeDeductorMasterInfo Then
            MsgBox("Master Information is currently locked.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim intCurrentRow As Integer
        Select Case Me.ActiveControl.Name
            Case "sprBranchInfo"
                intCurrentRow = sprBranchInfo_Sheet1.ActiveRowIndex
                AddRowToSpread(sprBranchInfo, intCurrentRow)
            Case "sprSubBranchDetails"
                intCurrentRow = sprSubBranchDetails_Sheet1.ActiveRowIndex
                AddRowToSpread(sprSubBranchDetails, intCurrentRow)
            Case "sprBank"
                intCurrentRow = sprBank_Sheet1.ActiveRowIndex
                AddRowToSpread(sprBank, intCurrentRow)
        End Select
    End Sub
    ''' <summary>
    ''' Deletes the active row from the focused grid. Only a branch grid deletion sets
    ''' blnBranchDetailsChanged. Deletions from the sub-branch and bank grids set no change flag
    ''' here.
    ''' </summary>
    Private Sub mnuDeleteRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRows.Click
        On Error Resume Next
        If blnDontChangeDeductorMasterInfo Then
            MsgBox("Master Information is currently locked.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim intCurrentRow As Integer
        Select Case Me.ActiveControl.Name
            Case "sprBranchInfo"
                intCurrentRow = sprBranchInfo_Sheet1.ActiveRowIndex
                blnBranchDetailsChanged = True
                DeleteRowFromSpread(sprBranchInfo, intCurrentRow)
            Case "sprSubBranchDetails"
                intCurrentRow = sprSubBranchDetails_Sheet1.ActiveRowIndex
                DeleteRowFromSpread(sprSubBranchDetails, intCurrentRow)
            Case "sprBank"
                intCurrentRow = sprBank_Sheet1.ActiveRowIndex
                DeleteRowFromSpread(sprBank, intCurrentRow)

        End Select
    End Sub

    ''' <summary>
    ''' Builds a two-line print header for the focused grid. The first line is the first, middle and
    ''' last name boxes joined by single spaces. The second is the sheet's label. Both carry the
    ''' formatting codes that PrintSpreadSheet passes to the spread printer. The footer is the
    ''' current date and time.
    ''' </summary>
    Private Sub mnuPrintSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSheet.Click
        On Error Resume Next
        Dim strTitle As String

        Select Case Me.ActiveControl.Name

            Case "sprBranchInfo"
                strTitle = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1" & "/c" & txtFirstName.Text & Space(1) & txtMiddleName.Text & Space(1) & txtLastName.Text & "/n" & "/fz" & Chr(34) & "11" & Chr(34) & "/n" & "/c" & "/fb1" & "Branch Details" & "/n"
                PrintSpreadSheet(sprBranchInfo, strTitle, "Generated On:" & Date.Now().ToString)

            Case "sprSubBranchDetails"
                strTitle = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1" & "/c" & txtFirstName.Text & Space(1) & txtMiddleName.Text & Space(1) & txtLastName.Text & "/n" & "/fz" & Chr(34) & "11" & Chr(34) & "/n" & "/c" & "/fb1" & "Sub-Branch Details" & "/n"
                PrintSpreadSheet(sprSubBranchDetails, strTitle, "Generated On:" & Date.Now.ToString)

            Case "sprBank"
                strTitle = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1" & "/c" & txtFirstName.Text & Space(1) & txtMiddleName.Text & Space(1) & txtLastName.Text & "/n" & "/fz" & Chr(34) & "11" & Chr(34) & "/n" & "/c" & "/fb1" & "Bank Details" & "/n"
                PrintSpreadSheet(sprBank, strTitle, "Generated on:" & Date.Now.ToString)

        End Select
    End Sub

    ''' <summary>
    ''' Each tick toggles the caption between the plain text and the same text prefixed by 40
    ''' spaces. The label therefore jumps in and out of view, drawing attention to unsaved changes.
    ''' The comparison must match the plain caption exactly, ampersand included; otherwise the
    ''' caption stays padded. The ampersand makes Alt+S the button's access key.
    ''' </summary>
    Private Sub timBlinkAddUpdateButton_Tick(sender As Object, e As EventArgs) Handles timBlinkAddUpdateButton.Tick
        If cmdAddUpdateDeductor1.Text = "Click to &Save Record" Then
            cmdAddUpdateDeductor1.Text = Space(40) & "Click to &Save Record"
        Else
            cmdAddUpdateDeductor1.Text = "Click to &Save Record"
        End If
    End Sub

    ''' <summary>
    ''' Opens employee details for the organisation selected in lstAssesseeDisplay. It refuses if
    ''' the list is empty or the selected row's second column holds the "no entries" placeholder
    ''' text. The cursor is reset to default at L0 on every path after the licence check, including
    ''' after an error is logged.
    ''' </summary>
    Private Sub picEmployee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEmployee.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        If LicenseType = License_Type.DEMO_EXPIRED Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim lstResultSearch As ListViewItem
        lstResultSearch = lstAssesseeDisplay.SelectedItems.Item(0)
        If lstAssesseeDisplay.Items.Count = 0 Or lstResultSearch.SubItems(1).Text.ToString = "No entries found for selected criteia>" Then
            MsgBox("First Build Organisation List.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(sender, e)
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "picEmployee_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Sets blnDeducteeStatus to True before delegating to the main form's deductee details
    ''' handler. An empty list or no selected organisation stops it with a prompt first.
    ''' </summary>
    Private Sub picDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDeductee.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        If LicenseType = License_Type.DEMO_EXPIRED Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If lstAssesseeDisplay.Items.Count = 0 Or intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        blnDeducteeStatus = True
        frmTaxProMainForm.DeducteeDetailsToolStripMenuItem_Click(sender, e)
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "picDeductee_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' When the user advances forward from the last row, one row is appended. For example, with
    ''' RowCount 5 and the active row at index 4, RowCount becomes 6, so entry can continue without
    ''' adding rows by hand.
    ''' </summary>
    Private Sub sprWorkingLocation_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprWorkingLocation.Advance
        If e.AdvanceNext And sprWorkingLocation_Sheet1.ActiveRowIndex = sprWorkingLocation_Sheet1.RowCount - 1 Then
            sprWorkingLocation_Sheet1.RowCount = sprWorkingLocation_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprWorkingLocation_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprWorkingLocation.EditChange
        blnWorkingLocationChanged = True
    End Sub

    ''' <summary>
    ''' Makes Enter step through cells left to right. At the last column it wraps to column 0 of the
    ''' next row; for example, on a four-column sheet, Enter at column 3 of row 2 moves to row 3,
    ''' column 0.
    ''' </summary>
    Private Sub sprWorkingLocation_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles sprWorkingLocation.KeyDown
        On Error Resume Next
        Dim intRow As Integer = sprWorkingLocation_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprWorkingLocation_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Enter Then
            If intCol >= sprWorkingLocation_Sheet1.ColumnCount - 1 Then
                sprWorkingLocation_Sheet1.SetActiveCell(intRow + 1, 0)
            Else
                sprWorkingLocation_Sheet1.SetActiveCell(intRow, intCol + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking or unchecking the box marks the deductor details as changed.
    ''' </summary>
    Private Sub chkUnregisteredFirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnregisteredFirm.Click
        blnDeductorDetailChanged = True
    End Sub

    ''' <summary>
    ''' Applies only to licensed single or multi-company versions, and only when the chosen year
    ''' sorts after LicenseFY. Years are compared as text, which works because both are in the
    ''' "yyyy-yyyy" form. For example, "2016-2017" is not less than "2015-2016", so the Maharashtra
    ''' menu item is hidden; an earlier year shows it again.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If ((LicenseType = License_Type.LIC_VER) Or (LicenseType = License_Type.LIC_MULTICO_VER)) And (cboFinancialYear.Text > LicenseFY) Then
            If cboFinancialYear.Text >= "2015-2016" Then
                frmTaxProMainForm.MAHARASHTRAToolStripMenuItem.Visible = False
            Else
                frmTaxProMainForm.MAHARASHTRAToolStripMenuItem.Visible = True

            End If
        End If
    End Sub
    ''' <summary>
    ''' Deleting from the context menu reuses the PictureBox8 click handler, so both paths share the
    ''' same checks and steps.
    ''' </summary>
    Private Sub mnuDeleteOrganisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteOrganisation.Click
        PictureBox8_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the organisation Crystal Report in the preview form. An authentication mode of 1 read
    ''' from the registry connects with integrated security. Any other value, including a missing or
    ''' non-numeric entry (Val gives 0), sets an explicit logon from the decrypted stored user name
    ''' and password.
    ''' </summary>
    Private Sub mnuPrintOrganisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintOrganisation.Click
        Try
            Dim strSQLSrvrPass As String
            Dim struserName As String
            Dim intAuthenticationMode As Integer
            Me.Cursor = Cursors.WaitCursor
            Dim rptOrgDetails As New crOrganisation

            SetCrText(rptOrgDetails, "txtGroupName", lblGroupName.Text)

            intAuthenticationMode = Val(RegistryAccess.GetKeyValue("Software\Sample Vendor\TaxPro Enterprize", "AuthenticationMode"))
            struserName = RegistryAccess.GetKeyValue("Software\Sample Vendor\TaxPro Enterprize", "UserName")
            strSQLSrvrPass = RegistryAccess.GetKeyValue("Software\Sample Vendor\TaxPro Enterprize", "Password")
            If intAuthenticationMode = 1 Then
                rptOrgDetails.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                rptOrgDetails.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                rptOrgDetails.DataSourceConnections.Item(0).SetLogon(DecryptString(struserName), DecryptString(strSQLSrvrPass))
            End If
            frmRepPreview.Text = "Organisation Details"
            frmRepPreview.crsReportViewer.ReportSource = rptOrgDetails
            frmRepPreview.Show()
            frmRepPreview.BringToFront()

        Catch ex As Exception
            LogError(ex.Message, "mnuPrintOrganisation_Click", True)
        Finally
            ' The Finally block clears the shared SQL text and command, and closes the shared
            ' reader if one exists. These steps run whether or not the report opened.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the button while AutoSaveAttendance runs blocks a second click from starting
    ''' another load. The button is enabled again at L0.
    ''' </summary>
    Private Sub btnLoadAttendanceMachineLogs_Click(sender As Object, e As EventArgs) Handles btnLoadAttendanceMachineLogs.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        btnLoadAttendanceMachineLogs.Enabled = False
        AutoSaveAttendance()
L0:     Me.Cursor = Cursors.Default
        btnLoadAttendanceMachineLogs.Enabled = True
        Exit Sub
' Errors are logged here. Resuming at L0 still restores the cursor and re-enables the button.
L1:     LogError(Err.Description, "btnLoadAttendanceMachineLogs_Click", True)
        Resume L0

    End Sub

    ''' <summary>
    ''' Checking the box restarts frmTimeTrackInterface by closing and reopening it, then hides it
    ''' so it runs in the background. This happens only when blnAutoDownloadAttendanceLog allows it.
    ''' Unchecking closes the interface and clears blnAutoAttendanceCheck.
    ''' </summary>
    Private Sub chkAutoDownloadAttendance_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoDownloadAttendance.CheckedChanged
        If chkAutoDownloadAttendance.Checked Then
            If blnAutoDownloadAttendanceLog Then
                blnAutoAttendanceCheck = True
                frmTimeTrackInterface.Close()
                frmTimeTrackInterface.Show()
                frmTimeTrackInterface.BringToFront()
                frmTimeTrackInterface.Visible = False
            End If
        Else
            frmTimeTrackInterface.Close()
            blnAutoAttendanceCheck = False
        End If

    End Sub

    ''' <summary>
    ''' While auto-download is enabled and checked, each tick shows the connection state in the
    ''' checkbox caption: blue for connected, red for disconnected. Once either condition is false,
    ''' the timer stops itself, and nothing in this handler starts it again.
    ''' </summary>
    Private Sub timAttendanceMachineConnected_Tick(sender As Object, e As EventArgs) Handles timAttendanceMachineConnected.Tick
        If blnAutoDownloadAttendanceLog And chkAutoDownloadAttendance.Checked Then
            If blnAttendanceMachineConnected Then
                chkAutoDownloadAttendance.ForeColor = Color.Blue
                chkAutoDownloadAttendance.Text = "Auto Download Attendance Log (Connected) "
            Else
                chkAutoDownloadAttendance.ForeColor = Color.Red
                chkAutoDownloadAttendance.Text = "Auto Download Attendance Log (Disconnected) "
            End If
        Else
            timAttendanceMachineConnected.Stop()
            timAttendanceMachineConnected.Enabled = False
        End If
    End Sub
End Class
