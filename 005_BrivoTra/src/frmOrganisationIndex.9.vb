' Event handlers for the organisation index form: two links open note forms, a checkbox marks
' details as changed, picking an organisation loads its details, and a picture opens the help
' document. Selecting an organisation first works out the user's access level for it, fills the
' shared UserPermissions set, maps it to an AccessStatus, and only then loads the details. The
' handlers share state through module-level flags (blnNewDeductor, blnWorkInitialised,
' blnDeductorDetailChanged), so entering new data blocks switching organisations and opening help
' until the user updates.
Imports System.Data.SqlClient
Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click makes a new non-modal instance, so repeated clicks can open several copies.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotesOnPMGKY.LinkClicked
        Dim EmployeeMonthlyInput = New frmEPFPMGKY
        EmployeeMonthlyInput.Show()
        EmployeeMonthlyInput.BringToFront()
    End Sub

    ''' <summary>
    ''' Setting the shared change flag marks the organisation details as edited.
    ''' </summary>
    Private Sub chkEligibleForPMGKY_CheckedChanged(sender As Object, e As EventArgs) Handles chkEligibleForPMGKY.CheckedChanged
        blnDeductorDetailChanged = True
    End Sub
    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked 'Notes on ABRY
        Dim AmendmentForm = New frmEPFABRY
        AmendmentForm.Show()
        AmendmentForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Deselecting also raises this event with nothing selected, hence the early exit below.
    ''' </summary>
    Private Sub lstAssesseeDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstAssesseeDisplay.SelectedIndexChanged
        On Error GoTo Err_Handler
        If lstAssesseeDisplay.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim lngAccNo As Long
        Me.Cursor = Cursors.WaitCursor
        Dim i As ListViewItem
        ' Permissions are cleared before reloading so rights from the previously selected
        ' organisation cannot carry over.
        adPermissions = Nothing
        UserPermissions.Clear()
        i = lstAssesseeDisplay.SelectedItems(0)
        Dim strDeductorID, strOrgName, intDeductorNo As String
        ' Val keeps only the leading number, so "12abc" gives "12" and non-numeric text gives "0".
        strDeductorID = Val(i.SubItems(0).Text.ToString)
        strOrgName = i.SubItems(1).Text.ToString
        intDeductorNo = Val(i.SubItems(2).Text.ToString)
        ' Branch order matters: the placeholder row only clears the form outside new-entry mode;
        ' in new-entry mode the row loads with no permission lookup; otherwise unsaved work blocks
        ' the switch.
        If blnNewDeductor = False And UCase(strOrgName) = "<NO ENTRIES FOUND FOR SELECTED CRITERIA.>" Then
            lblOrganisationName.Text = "Organisation Details"
            ClearDeductorDetails()
            blnDontChangeDeductorMasterInfo = True
            blnDeductorDetailChanged = True
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf blnNewDeductor = True Then
            LoadDeductorInfo(Val(strDeductorID))
            AddPTSlab()
            blnDeductorDetailChanged = True 'TO Avoid changes saved without user clicking on UPDATE Proceed button.
            blnDontChangeDeductorMasterInfo = False 'To avoid changes to Master table by user.
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf blnWorkInitialised = True Then
            MsgBox("Please Update the details.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        strAccessUserLevel = ""
        ClearDeductorDetails()

        CheckDatabaseConnection()
        ' For non-admins the access level comes from the organisation's row in
        ' PermittedOrganisations; with no row it stays empty.
        If Not blnAdminLevel Then
            lngAccNo = Val(intDeductorNo)
            intDeductorAssesseeNo = lngAccNo
            intDeductorId = Val(strDeductorID)
            If PermittedOrganisations.Tables("PermittedOrganisations").Select("DeductorAssesseeNo=" & lngAccNo.ToString & "").Length > 0 Then
                ' A DBNull access level is treated as an empty string.
                strAccessUserLevel = IIf(IsDBNull(PermittedOrganisations.Tables(0).Select("DeductorAssesseeNo=" & lngAccNo.ToString & "")(0).Item("AccessLevel")), "", PermittedOrganisations.Tables(0).Select("DeductorAssesseeNo=" & lngAccNo.ToString & "")(0).Item("AccessLevel"))
            End If
            StrSql = "Select Securables,ReadWrite,ReadOnly From [EnterPrize Securables Details] Where Upper(AccessLevel)=@AccessLevel"
            adPermissions = New SqlDataAdapter(StrSql, cnTPForms)
            adPermissions.SelectCommand.Parameters.AddWithValue("@AccessLevel", UCase(strAccessUserLevel))
            adPermissions.Fill(UserPermissions, "UserPermissions")
        Else
            strAccessUserLevel = "Admin"
            StrSql = "Select Securables,ReadWrite,ReadOnly From [EnterPrize Securables Details] Where Upper(AccessLevel)='" & UCase(strAccessUserLevel) & "'"
            adPermissions = New SqlDataAdapter(StrSql, cnTPForms)
            adPermissions.Fill(UserPermissions, "UserPermissions")
        End If
        ' AccessStatus is 1 for read-write, 2 for read-only and 3 when the level has no
        ' Organisation_Details entry; only the first matching row is read.
        If UCase(strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1
            blnReadOnlyOrgDetails = False
        Else
            If UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(SECURED_FORM.Organisation_Details).ToString & "").Length = 0 Then
                AccessStatus = 3
            ElseIf UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(SECURED_FORM.Organisation_Details).ToString & "")(0).Item("ReadWrite") = True Then
                AccessStatus = 1
                blnReadOnlyOrgDetails = False
            Else
                AccessStatus = 2
                blnReadOnlyOrgDetails = True
            End If
        End If

        ' Admins always load; non-admins with status 3 get the locked message and nothing is
        ' loaded.
        If AccessStatus = 1 Or AccessStatus = 2 Or blnAdminLevel Then
            LoadDeductorInfo(Val(strDeductorID))
            AddPTSlab()
            ' Doubling ampersands makes the label show them literally instead of as mnemonics, so
            ' "A & B" becomes "A && B".
            lblOrganisationName.Text = Replace(Trim(strOrgName), "&", "&&")
            strDeductorName = Trim(strOrgName)
            SetSpreadColumnWidth()
            blnDontChangeDeductorMasterInfo = True
        Else
            MsgBox(strOrgName & "'s details are locked for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' When the option is hidden it is also unchecked, so a hidden setting cannot stay on.
        If blnAutoDownloadAttendanceLog = True Then
            chkAutoDownloadAttendance.Visible = True
        Else
            chkAutoDownloadAttendance.Visible = False
            chkAutoDownloadAttendance.Checked = False
        End If
        ' Message display states are reloaded for the selected assessee number after clearing the
        ' previous ones.
        StrSql = "Select * From [MessageDisplayStatus] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' "
        CheckDatabaseConnection()
        adMessageCollection = New SqlClient.SqlDataAdapter(StrSql, cnTPForms)
        MessageCollection.Clear()
        adMessageCollection.Fill(MessageCollection, "EnterPrizeMesageCollection")
        lstAssesseeDisplay.Focus()
' Shared cleanup for both the normal and the error path, which always restores the cursor.
Exit_Sub:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then
            sqlReaderTPForms.Close()
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
' Errors are logged and then control resumes at the cleanup label.
Err_Handler:
        Call LogError(Err.Description, "lstAssesseeDisplay_selectedIndexChanged", True)
        Resume Exit_Sub
    End Sub

    Private Sub fpToolBar_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        On Error GoTo Err_Handler
        ' Help cannot be opened while entered work is pending an update.
        If blnWorkInitialised = True Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The document path is wrapped in quotes because it contains spaces, and the window opens
        ' maximised with focus.
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE """ & Application.StartupPath & "\TaxPro Enterprize Help Document.pdf""", AppWinStyle.MaximizedFocus)
Exit_Sub:
        If Not sqlReaderTPForms.IsClosed Then Call sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        Call LogError(Err.Description, "frmAI - PictureBox4_Click", True)
        Resume Exit_Sub
    End Sub

End Class
