' Handles the deductee index form's buttons, menus, pictures, list and spreadsheets: it switches
' the deductee editor between locked, editing and saved states, saves new ward and group names,
' writes SMS marks and work status, hands phone numbers to the SMS form and moves to other index
' forms. Selecting a list entry loads that deductee and locks the editor. The update button
' unlocks it and sets blnWorkInitialised. Save or cancel clears that flag and reloads the entry
' through the list selection handler. While blnWorkInitialised is True, most other handlers refuse
' to run, so the user must finish or cancel an edit before leaving it. All database calls use the
' shared connection cnTpForms and the shared StrSql and sqlCmdTPForms fields, which several
' handlers set to Nothing when they finish.
Option Explicit On
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the editor into edit mode only when a real list entry exists and the user may write.
    ''' The normal path and the error path both end at UpdateExit, which resets the shared SQL
    ''' objects.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        'This routine enables the update facility for Deductee Information. Editing of information is ONLY allowed when selected
        'From List
        'Synatx: Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        On Error GoTo UpdateErrors
        Cursor = Cursors.WaitCursor

        ' A row whose column 4 holds the "<No entries found for selected criteria>" text is a
        ' placeholder for an empty search result, so it is treated the same as an empty list.
        If lstAssesseeDisplay.Items.Count = 0 OrElse lstAssesseeDisplay.Items.Item(lstAssesseeDisplay.SelectedItems.Item(0).Index).SubItems(4).Text = "<No entries found for selected criteria>" Then
            MsgBox("Build list first.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' The organisation form's blnDeducteeStatus picks the wording, Purchaser or Deductee. The
        ' permission rule is the same in both branches.
        If Not frmOrganisationIndex.blnDeducteeStatus Then
            ' The Then branch is empty on purpose: a user who is not read-only, or who has admin
            ' level, falls through to edit mode. Only a read-only user without admin level gets
            ' the message and exits.
            If Not blnReadOnly Or blnAdminLevel Then
            Else
                MsgBox("Purchaser Master Information is Read Only for " & strLoginUserName & _
                       ". Contact your administrator.", MsgBoxStyle.Information)
                Cursor = Cursors.Default
                Exit Sub


            End If
        Else
            If Not blnReadOnly Or blnAdminLevel Then
            Else
                MsgBox("Deductee Master Information is Read Only for " & strLoginUserName & _
                       ". Contact your administrator.", MsgBoxStyle.Information)
                Cursor = Cursors.Default
                Exit Sub

            End If
        End If
        ' While this flag is True, the SMS, navigation and list selection handlers in this form
        ' show "Please Update the Details." and do nothing else. Save and cancel reset it.
        blnWorkInitialised = True
        ' A bold font and the Button5 image from the attendance register form mark save and cancel
        ' as active. Save and cancel restore the regular font and the Button6 image.
        cmdAddupdateDeductee.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        cmdCancelDeductee.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        cmdAddupdateDeductee.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        cmdCancelDeductee.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage

        ' Called with True when entering edit mode. The selection handler calls it with False when
        ' it loads a record.
        ChangeBackColorOfDeducteeControls(True)

        ' Clears the lock that cmdAddupdateDeductee_Click checks. Selecting a list entry sets the
        ' lock again.
        blnDontChangeDeducteeMasterInfo = False
        ' DropDown style lets the user type a ward or group that is not in the list yet. The save
        ' handler stores such new text as a customised item.
        cboDeducteeGroup.DropDownStyle = ComboBoxStyle.DropDown
        cboDeducteeWard.DropDownStyle = ComboBoxStyle.DropDown
        txtDeducteeName.Focus()
        ' The timer keeps toggling the save button caption until save or cancel turns it off.
        timBlinkAddUpdateButton.Enabled = True
' Reached on success and, through Resume, after an error. It also clears blnDeducteeDetailsChanged
' and drops the shared command.
UpdateExit:
        blnDeducteeDetailsChanged = False
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The shared reader is closed here if an earlier query left it open.
        If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        Cursor = Cursors.Default
        Exit Sub
UpdateErrors:
        LogError(Err.Description, "frmAI - cmdUpdateDeductee_Click", True)
        Resume UpdateExit
    End Sub
    ''' <summary>
    ''' The hover and leave effects run only when the colour theme is switched on.
    ''' </summary>
    Private Sub cmdUpdate_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.MouseHover
        If blnApplyColorTheme Then Call frmAttaindenceRegForm.BtnMouseoverEffect(cmdUpdate)
    End Sub

    Private Sub cmdUpdate_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.MouseLeave
        If blnApplyColorTheme Then Call frmAttaindenceRegForm.btmMouseLeaveEffect(cmdUpdate)
    End Sub

    ''' <summary>
    ''' Refuses to save while the editor is locked or the name is blank. In deductee mode it saves
    ''' through SaveDeducteeInfo and registers any new ward or group. It then restores the button
    ''' look and reloads either the whole list or the current entry.
    ''' </summary>
    Private Sub cmdAddupdateDeductee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddupdateDeductee.Click
        'This provides the code for saving the Deductee Info entered, either as a New entry or as an update of the selected entry.
        On Error GoTo AddErrors
        Cursor = Cursors.WaitCursor
        ' The lock is True after a list entry is selected and stays so until cmdUpdate_Click
        ' clears it. Save therefore works only after entering edit mode.
        If blnDontChangeDeducteeMasterInfo Then
            MsgBox("Master Information is currently locked.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        If Trim(txtDeducteeName.Text) = "" Then
            MsgBox("Name filed can not keep blank.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' In purchaser mode this handler writes nothing. It only resets the buttons and flags
        ' below.
        If frmOrganisationIndex.blnDeducteeStatus Then
            ' Save Deductee Info
            Call SaveDeducteeInfo()
            ' StrSql collects zero, one or two INSERT statements, joined by a line break, and runs
            ' them as one batch.
            StrSql = ""
            If Trim(cboDeducteeWard.Text) <> "" Then
                ' Contains needs an exact match on the typed text. A new ward is stored with
                ' status 3, type 'Ward' and SeqNo one past the current count; for example, with 4
                ' wards listed it gets SeqNo 5. The text is added to the combo at once, so saving
                ' again does not insert it a second time.
                If cboDeducteeWard.Items.Contains(cboDeducteeWard.Text) = False Then
                    StrSql = "Insert Into [EnterPrize Customised Items]" & _
                             " (DeductorAssesseeNo,CustomiseStatus,CustomiseItemType,CustomiseItem,SeqNo) Values (" & _
                             intOrganisationAssesseeNo.ToString & ",3,'Ward',@Ward," & _
                             (cboDeducteeWard.Items.Count + 1).ToString & ")"
                    cboDeducteeWard.Items.Add(cboDeducteeWard.Text)
                End If
            End If
            If Trim(cboDeducteeGroup.Text) <> "" Then
                ' A new group is stored the same way with type 'Group'. If a ward insert is
                ' already queued, the group insert is appended after it so both run in one call.
                If cboDeducteeGroup.Items.Contains(cboDeducteeGroup.Text) = False Then
                    If StrSql = "" Then
                        StrSql = "Insert Into [EnterPrize Customised Items]" & _
                                 " (DeductorAssesseeNo,CustomiseStatus,CustomiseItemType,CustomiseItem,SeqNo) Values (" & _
                                 intOrganisationAssesseeNo.ToString & ",3,'Group',@Group," & _
                                 (cboDeducteeGroup.Items.Count + 1).ToString & ")"
                    Else
                        StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Customised Items]" & _
                                 " (DeductorAssesseeNo,CustomiseStatus,CustomiseItemType,CustomiseItem,SeqNo) Values (" & _
                                 intOrganisationAssesseeNo.ToString & ",3,'Group',@Group," & _
                                 (cboDeducteeGroup.Items.Count + 1).ToString & ")"
                    End If
                End If
            End If
            ' Both @Ward and @Group are bound whichever statements are present. The typed text
            ' goes in as parameters, while the organisation number and sequence number are joined
            ' into the SQL text. A CommandTimeout of 0 means the command never times out.
            If StrSql <> "" Then
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@Ward", cboDeducteeWard.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Group", cboDeducteeGroup.Text)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If

        End If


        cmdAddupdateDeductee.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdCancelDeductee.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdAddupdateDeductee.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        cmdCancelDeductee.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

        ' A new deductee needs a full list reload so the new record shows up. For an edited
        ' record, both flags are cleared before calling the selection handler. That handler takes
        ' the new-deductee path when blnNewDeductee is True and refuses while blnWorkInitialised
        ' is True, so clearing them makes it reload and lock again.
        If blnNewDeductee Then
            Call LoadAssesseeList()
        Else
            blnNewDeductee = False
            blnWorkInitialised = False
            lstAssesseeDisplay_SelectedIndexChanged(eventSender, eventArgs)
        End If
        blnWorkInitialised = False
        blnNewDeductee = False
        ' Restores the plain caption and stops the timer so the caption stays put. The blink
        ' handler compares against this exact text.
        cmdAddupdateDeductee.Text = "Click to &Save Record"
        timBlinkAddUpdateButton.Enabled = False
AddExit:
        Cursor = Cursors.Default
        Exit Sub
AddErrors:
        LogError(Err.Description, "cmdAddupdateDeductee_Click", True)
        Resume AddExit
    End Sub

    ''' <summary>
    ''' Searching needs both search text and a search-by choice. Nothing happens while organisation
    ''' info is still loading.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
        'This routine finds the Deductee as per the text entered in the Find Text Box
        'Synatx: Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
        'Calls: Sub LoadAssesseeList()
        If Not blnOrganisationinfoLoading Then
            If txtSearch.Text = "" Or cboSearchBy.SelectedIndex = -1 Then
                MsgBox("Please specify seraching criteria & text.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Call LoadAssesseeList()

        End If
    End Sub
    ''' <summary>
    ''' Switches between the plain caption and the same caption padded with leading spaces, so the
    ''' text jumps on each tick.
    ''' </summary>
    Private Sub timBlinkAddUpdateButton_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timBlinkAddUpdateButton.Tick
        If CStr(cmdAddupdateDeductee.Text) = "Click to &Save Record" Then
            cmdAddupdateDeductee.Text = "                              Click to &Save Record"

        Else
            cmdAddupdateDeductee.Text = "Click to &Save Record"
        End If
    End Sub
    Private Sub cmdAddupdateDeductee_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddupdateDeductee.MouseHover
        If blnApplyColorTheme Then Call frmAttaindenceRegForm.BtnMouseoverEffect(cmdAddupdateDeductee)
    End Sub
    Private Sub cmdAddupdateDeductee_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddupdateDeductee.MouseLeave
        If blnApplyColorTheme Then Call frmAttaindenceRegForm.btmMouseLeaveEffect(cmdAddupdateDeductee)
    End Sub
    ''' <summary>
    ''' Cancel restores the button look and clears both flags before calling the selection handler.
    ''' Without that, the handler would refuse or take the new-deductee path instead of reloading
    ''' the saved values. CancelExit also runs after an error and always stops the blinking.
    ''' </summary>
    Private Sub cmdCancelDeductee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelDeductee.Click
        'This routine provides the code for a cancel sequence. it will restore the default info of selected Deductee.
        On Error GoTo CancelErrors
        cmdAddupdateDeductee.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdCancelDeductee.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cmdAddupdateDeductee.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        cmdCancelDeductee.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        blnWorkInitialised = False
        blnNewDeductee = False
        ' If no entry is selected, the selection handler returns without changing the fields.
        lstAssesseeDisplay_SelectedIndexChanged(eventSender, eventArgs)
CancelExit:
        timBlinkAddUpdateButton.Enabled = False
        cmdAddupdateDeductee.Text = "Click to &Save Record"
        blnWorkInitialised = False
        blnNewDeductee = False
        Exit Sub
CancelErrors:
        LogError(Err.Description, "frmAI - cmdCancelDeductee_Click", True)
        Resume CancelExit

    End Sub

    ''' <summary>
    ''' Prints whichever grid is visible: the TDS details grid if shown, otherwise the purchaser
    ''' transactions grid. The title carries strFY and today's date. Errors are ignored.
    ''' </summary>
    Private Sub lnlPrintTable_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlPrintTable.LinkClicked
        'This routine enables to take the print of the Report generated.
        'Synatx: Private Sub lnlPrintTable_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlPrintTable.LinkClicked
        'Called By: Event Trigger
        'Calls: Sub PrintSpreadSheet
        On Error Resume Next
        If sprDeducteeTDSDetails.Visible Then
            PrintSpreadSheet(sprDeducteeTDSDetails, "Transaction Details for F.Y." & strFY, "Generated On:" & Today.ToString)
        Else
            PrintSpreadSheet(sprPurchaserTransactionDetails, "Transaction Details for F.Y." & strFY, "Generated On:" & Today.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Flips the stored MarkForSMS value of the current deductee according to column 0 of the
    ''' selected row. The list row itself is not refreshed here.
    ''' </summary>
    Private Sub mnuMarkForSMS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMarkForSMS.Click
        'This routine enables the Records Marking for SMS Facility
        'Synatx: Private Sub mnuMarkForSMS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMarkForSMS.Click
        On Error GoTo UpdateErrors
        Cursor = Cursors.WaitCursor
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' An intDeducteeId of 0 means no deductee has been loaded.
        If lstAssesseeDisplay.Items.Count = 0 Or intDeducteeId = 0 Or lstAssesseeDisplay.Items.Count = -1 Then
            MsgBox("Select Deductee", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' When column 0 equals 0, the stored value becomes Convert.ToInt16(True), which is 1. Any
        ' other value stores Convert.ToInt16(False), which is 0.
        If lstAssesseeDisplay.Items.Item(lstAssesseeDisplay.SelectedItems.Item(0).Index).SubItems(0).Text = 0 Then
            StrSql = "Update [DeducteeInfo] Set MarkForSMS=" & Convert.ToInt16(True).ToString & _
                    " Where DeductorId=" & intOrganisationID.ToString & " And DeducteeId=" & intDeducteeId.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        Else


            StrSql = "Update [DeducteeInfo] Set MarkForSMS=" & Convert.ToInt16(False).ToString & _
                     " Where DeductorId=" & intOrganisationID.ToString & " And DeducteeId=" & intDeducteeId.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If
UpdateExit:
        Cursor = Cursors.Default
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Exit Sub
UpdateErrors:
        LogError(Err.Description, "mnuMarkForSMS_Click", True)
        Resume UpdateExit
    End Sub
    ''' <summary>
    ''' Stores the chosen work status for the current deductee and financial year as one row,
    ''' replacing any earlier one.
    ''' </summary>
    Private Sub cboAssignWorkStatus_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAssignWorkStatus.SelectedIndexChanged
        On Error GoTo errHandler
        ' SelectedIndex is -1 when the combo is cleared. Skipping during organisation loading
        ' keeps the filling of the combo from writing to the database.
        If cboAssignWorkStatus.SelectedIndex = -1 Or blnOrganisationinfoLoading Then Exit Sub
        Cursor = Cursors.WaitCursor
        If lstAssesseeDisplay.Items.Count = 0 Or intDeducteeId = 0 Then
            MsgBox("Select Deductee", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' The year key is the first four characters of strFY. The delete and the insert go in one
        ' command, so the row is replaced rather than duplicated.
        StrSql = "Delete From [Work Status Info] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
                 " And DeducteeID=" & intDeducteeId.ToString & " And Fy='" & Microsoft.VisualBasic.Left(strFY, 4) & "'"
        StrSql = StrSql & vbCrLf & "Insert Into [Work Status Info] (DeductorAssesseeNo,DeducteeID,Fy,WorkStatus) Values (" & _
                 intOrganisationAssesseeNo.ToString & "," & _
                 intDeducteeId.ToString & ",'" & _
                 Microsoft.VisualBasic.Left(strFY, 4) & "',@WorkStatus)"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@WorkStatus", cboAssignWorkStatus.Text)
        sqlCmdTPForms.ExecuteNonQuery()
        StrSql = Nothing
        sqlCmdTPForms = Nothing
Exit1:
        Cursor = Cursors.Default
        Exit Sub
errHandler:
        LogError(Err.Description, "cboAssignWorkStatus_SelectedIndexChanged", True)
        Resume Exit1
    End Sub
    ''' <summary>
    ''' Joins the column 7 phone text of every list row with commas and passes the result to the SMS
    ''' form's PhoneNos before showing that form. For example, rows "111" and "222" give "111,222".
    ''' </summary>
    Private Sub mnuSendSMStoAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSendSMStoAll.Click
        Dim str As String = Nothing
        On Error GoTo errHandler
        Dim x As Integer
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Only row 0 is checked for the placeholder text, because a placeholder result has that
        ' single row.
        If (lstAssesseeDisplay.Items.Count = 0 OrElse lstAssesseeDisplay.Items.Item(0).SubItems(4).Text = "<No entries found for selected criteria>") Then

            Cursor = Cursors.Default
            Exit Sub
        End If
        With lstAssesseeDisplay
            For x = 0 To (.Items.Count - 1)
                With .Items(x)
                    ' The result is restarted while it is still empty, so blank phone entries
                    ' before the first filled one add no leading commas. In VB, a Nothing string
                    ' compares equal to "".
                    If str = "" Then
                        str = .SubItems(7).Text
                    Else
                        str = str & "," & .SubItems(7).Text
                    End If
                End With
            Next
        End With
        ' The result is blank only when every row's column 7 is blank. Once a number is present,
        ' later blanks still add commas, so the string is not empty.
        If Trim(str) = "" Then
            MsgBox("Invalid Phone No(s).", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        Else
            frmBusinessSMS.DefInstance.AxBsSendSMS1.PhoneNos = str
            frmBusinessSMS.DefInstance.Show()

        End If
Exit1:
        Cursor = Cursors.Default
        Exit Sub
errHandler:
        LogError(Err.Description, "mnuSendSMStoAll_Click", True)
        Resume Exit1
    End Sub
    ''' <summary>
    ''' Works like the send-to-all handler, but takes column 7 only from rows whose column 0 text
    ''' equals 0.
    ''' </summary>
    Private Sub mnuSendSMSToMarked_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSendSMSToMarked.Click
        Dim str As String = Nothing
        On Error GoTo errHandler
        Dim x As Integer
        Dim item As ListViewItem
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If lstAssesseeDisplay.Items.Count = 0 OrElse lstAssesseeDisplay.Items.Item(0).SubItems(4).Text = "<No entries found for selected criteria>" Then

            Cursor = Cursors.Default
            Exit Sub
        End If
        With lstAssesseeDisplay
            For x = 0 To (.Items.Count - 1)
                item = .Items(x)

                ' This uses the same column 0 test that mnuMarkForSMS_Click uses to choose which
                ' value to store.
                If item.SubItems(0).Text = 0 Then
                    If str = "" Then
                        str = item.SubItems(7).Text.ToString
                    Else
                        str = str & "," & item.SubItems(7).Text.ToString
                    End If
                End If
            Next
        End With
        If Trim(str) = "" Then
            MsgBox("Invalid Phone No(s).", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        Else
            frmBusinessSMS.DefInstance.AxBsSendSMS1.PhoneNos = str
            frmBusinessSMS.DefInstance.Show()

        End If
Exit1:
        Cursor = Cursors.Default
        Exit Sub
errHandler:
        LogError(Err.Description, "mnuSendSMSToMarked_Click", True)
        Resume Exit1
    End Sub
    ''' <summary>
    ''' Sends to the loaded deductee's cell number only. A blank number does nothing and shows no
    ''' message.
    ''' </summary>
    Private Sub mnuSendSMSToSelected_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSendSMSToSelected.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The number is passed as typed, without trimming.
        If Trim(txtDeducteeCellNo.Text) <> "" Then
            frmBusinessSMS.DefInstance.AxBsSendSMS1.PhoneNos = txtDeducteeCellNo.Text
            frmBusinessSMS.DefInstance.Show()

        End If
    End Sub

    ''' <summary>
    ''' Opens the employee index form, or just brings it to the front if it is already visible.
    ''' </summary>
    Private Sub picEmployee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picEmployee.Click
        'This routine enables access to the Employee information
        'Synatx: Private Sub picEmployee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picEmployee.Click
        'Called By: Event Trigger
        On Error GoTo errHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        If frmEmployeeIndex.Visible Then

            frmEmployeeIndex.BringToFront()
        Else
            frmEmployeeIndex.Show()
            frmEmployeeIndex.BringToFront()
        End If
Exit1:
        Cursor = Cursors.Default
        Exit Sub
errHandler:
        LogError(Err.Description, "picEmployee_Click", True)
        Resume Exit1
    End Sub

    ''' <summary>
    ''' Switches the organisation form into deductee mode, then reruns this form's load handler so
    ''' the form rebuilds for deductees.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picDeductee.Click
        'This routine reloads the Deductee information
        'Called By: Event Trigger
        On Error GoTo errHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' This must be set before the load handler runs, because other handlers choose purchaser
        ' or deductee behaviour from it.
        frmOrganisationIndex.blnDeducteeStatus = True
        frmDeducteeIndex_Load(eventSender, eventArgs)
Exit1:
        Cursor = Cursors.Default
        Exit Sub
errHandler:
        LogError(Err.Description, "picEmployee_Click", True)
        Resume Exit1
    End Sub


    ''' <summary>
    ''' Only brings the organisation form to the front. It is refused while an edit is in progress.
    ''' </summary>
    Private Sub picOrganisation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picOrganisation.Click
        'This routine enables access to the Organisation information
        'Synatx: Private Sub picOrganisation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picOrganisation.Click
        'Called By: Event Trigger
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Call frmOrganisationIndex.BringToFront()
    End Sub

    ''' <summary>
    ''' Toggles the employee count label, bringing it to the front when it is shown so other
    ''' controls do not cover it.
    ''' </summary>
    Private Sub picEmployeeCount_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picEmployeeCount.Click
        'This routine shows or hides the employee count
        'Called By: Event Trigger
        If lblEmployeeCount.Visible Then
            lblEmployeeCount.Visible = False
        Else
            lblEmployeeCount.Visible = True
            lblEmployeeCount.BringToFront()
        End If
    End Sub

    Private Sub sprDeducteeTDSDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sprDeducteeTDSDetails.KeyDown
        'This routine is triggered while pressing any key to find a match and scroll to the specified coloumn
        'Synatx:  Private Sub sprDeducteeTDSDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sprDeducteeTDSDetails.KeyDown
        'Called by : Key Press Event
        On Error Resume Next
        ' Ctrl+F starts a search in the TDS grid.
        If eventArgs.Modifiers = Keys.Control Then
            If eventArgs.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprDeducteeTDSDetails, Keys.F)
            End If
        End If
        ' N is checked whatever modifier keys are held, so any press of N reaches the search.
        If eventArgs.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprDeducteeTDSDetails, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Same key handling as the TDS grid, for the purchaser transactions grid.
    ''' </summary>
    Private Sub sprPurchaserTransactionDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sprPurchaserTransactionDetails.KeyDown
        'This routine is triggered while pressing any key to find a match and scroll to the specified coloumn
        'Called by : Key Press Event
        On Error Resume Next
        If eventArgs.Modifiers = Keys.Control Then
            If eventArgs.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprPurchaserTransactionDetails, Keys.F)
            End If
        End If
        If eventArgs.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprPurchaserTransactionDetails, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected deductee into the editor and locks it. It is also called directly by save
    ''' and cancel to reload the current entry.
    ''' </summary>
    Private Sub lstAssesseeDisplay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstAssesseeDisplay.SelectedIndexChanged
        'This routine populates the Deductee Info from the Table and assigns it
        'to the Controls.
        'Synatx: Private Sub lstAssesseeDisplay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstAssesseeDisplay.SelectedIndexChanged
        On Error GoTo ClickErrors
        Dim lstSelecteditem As ListViewItem
        ' Changing the selection first fires this event with nothing selected; that call returns
        ' here.
        If lstAssesseeDisplay.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            lstSelecteditem = lstAssesseeDisplay.SelectedItems.Item(0)
        End If
        ' Picking the placeholder row clears the editor and leaves the lock unchanged.
        If lstAssesseeDisplay.Items.Count = 0 Or lstSelecteditem.SubItems(4).Text = "<No entries found for selected criteria>" Then
            ClearDeducteeInfo()
            ChangeBackColorOfDeducteeControls(False)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' In new-deductee mode the record is loaded without clearing fields first and without
        ' setting the lock.
        If blnNewDeductee = True Then
            ' Val turns column 2 into the numeric id, reading only its leading number. The second
            ' argument is the first field of the selected company entry.
            LoadDeucteeInfo(Val(lstSelecteditem.SubItems(2).Text), cboCompanyList.Items.Item(cboCompanyList.SelectedIndex)(0))
            Cursor = Cursors.Default
            Exit Sub
        Else

            ' Refused during an edit, so the fields being edited are not overwritten by another
            ' record.
            If blnWorkInitialised Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Cursor = Cursors.Default
                Exit Sub
            End If
            ClearDeducteeInfo()
            ChangeBackColorOfDeducteeControls(False)
            ' Fields are cleared before loading so no values from the previous deductee remain.
            LoadDeucteeInfo(Val(lstSelecteditem.SubItems(2).Text), cboCompanyList.Items.Item(cboCompanyList.SelectedIndex)(0))

            ' Locking here means save is refused until the user presses update.
            blnDontChangeDeducteeMasterInfo = True
        End If
ClickExit:
        Cursor = Cursors.Default
        Exit Sub
ClickErrors:
        LogError(Err.Description, "lstAssesseeDisplay_ClickEvent", True)
        Resume ClickExit
    End Sub

    ''' <summary>
    ''' Opens the help file from the application's startup folder.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PictureBox4.Click
        'This routine provides help information
        'Synatx: Private Sub PictureBox4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PictureBox4.Click
        'Called By: Event Trigger
        On Error Resume Next

        ' Starts Internet Explorer from a fixed install path, maximised and focused, with the
        ' quoted PDF path. Errors are ignored, so a missing browser or file gives no message.
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE """ & Application.StartupPath & "\TaxPro Enterprize Help Document.pdf""", vbMaximizedFocus)
    End Sub

End Class
