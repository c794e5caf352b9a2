' Menu click handlers on the main form that decide whether the current user may open attendance,
' employee, import, settings, user-management and report windows, and then open them. Most
' handlers run the same steps in order. First they check workflow state: the pending-update flag
' on the organisation index, and for company-bound windows a non-zero intDeductorAssesseeNo. Next
' they turn the user's row in the permission DataSet for one securable into AccessStatus (1 full,
' 2 read-only, 3 none) and blnReadOnly. These shared fields keep their values after the handler
' returns. A user without blnAdminLevel who gets status 3 is refused; otherwise the target form's
' default instance is shown or raised.
Imports System.Text
Imports System.Data.SqlClient

Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine
Imports BrivoTra.Build_Connection.OptimizeTaxPro
Imports BrivoTra.TPFormMain
Imports BrivoTra.EnterPrizeDBEngine.EnterPrizeDBOperations
Imports BrivoTra.Build_Connection.xlImportNewFormat.Excel97to2003.EnterPrize_Excel_Import
Imports BrivoTra.Build_Connection.xlImport
Imports BrivoTra.SetDeletionPassword
Imports BrivoTra.SetDeletionPassword.TPMaster_Operations
Imports BrivoTra.Support
Imports BrivoTra.UserMgmt_Operations
Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

#Region "Attendance Register"

    Private Sub AttendanceRegisterToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AttendanceRegisterToolStripMenuItem1.Click
        ' Opens the attendance register. When the multiple-instance flag is set, it opens the
        ' alternate calculation form instead, after the same permission lookup.
        On Error GoTo ErrorHandler
        ' On Error sends any runtime error after this point, such as a failing permission lookup,
        ' to ErrorHandler. That handler logs the error and then resumes at ExitHandler, so the
        ' cursor set here is still reset.
        Me.Cursor = Cursors.WaitCursor
        ' The pending-update flag is checked first and wins over every other check: while it is
        ' True, only the message appears and no permission lookup runs.
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            ' A zero intDeductorAssesseeNo means no company is selected; this branch ends the
            ' handler before any permission lookup.
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
                ' UCase makes the comparison case-insensitive, so a level stored as "admin" or
                ' "Admin" also gets status 1 without reading the permission table.
                If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                    AccessStatus = 1
                ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Attendance_Register).ToString() + "").Length = 0 Then
                    ' No row matches this securable, so the status is 3. The check below refuses
                    ' such a user only when blnAdminLevel is also False.
                    AccessStatus = 3
                Else
                    ' The filter text is "Securables=" plus the enum's Int64 value, and only
                    ' element (0) of the result is read. If two rows exist for the same securable,
                    ' the first row's ReadWrite alone picks status 1 (editable) or status 2
                    ' (read-only).
                    If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Attendance_Register).ToString() + "")(0)("ReadWrite") = True Then
                        AccessStatus = 1
                        blnReadOnly = False
                    Else
                        AccessStatus = 2
                        blnReadOnly = True
                    End If
                End If

                ' Both parts must hold for a refusal. A user with blnAdminLevel True opens the
                ' window even at status 3, and a status 2 user also gets in, with blnReadOnly left
                ' True.
                If blnAdminLevel = False And AccessStatus = 3 Then
                    MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                    ' Exit Sub leaves before ExitHandler, so the cursor has to be reset here
                    ' directly.
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' This shared flag picks which of the two attendance forms opens after the
                ' permission check. The permission check itself is the same for both.
                If TPFormMain.blnUseMultipleInstanceAttendanceRegister = True Then
                    ' These are VB default form instances. A visible one is only raised, while
                    ' Show creates or redisplays the instance and BringToFront places it above the
                    ' main form.
                    If frmMultipleInstancesAttendanceCalculation.Visible Then
                        frmMultipleInstancesAttendanceCalculation.BringToFront()
                    Else
                        frmMultipleInstancesAttendanceCalculation.Show()
                        frmMultipleInstancesAttendanceCalculation.BringToFront()
                    End If
                ElseIf frmAttendanceRegister.Visible Then
                    frmAttendanceRegister.BringToFront()
                Else
                    frmAttendanceRegister.Show()
                    frmAttendanceRegister.BringToFront()
                End If
        End If
' Both normal fall-through and Resume from the error handler arrive here, so both paths clear the
' wait cursor.
ExitHandler:
        Me.Cursor = Cursors.Default
        Exit Sub
' The error description is logged under this handler's name. Resume ExitHandler then clears the
' error state and goes to cleanup instead of retrying the failed line.
ErrorHandler:
        Errors.LogError(Err.Description, "frmTaxProMainForm - AttendanceRegisterToolStripMenuItem1_Click", True)
        Resume ExitHandler
    End Sub

#End Region
#Region "Import Attendance"
    ''' <summary>
    ''' Uses the same sequence as the attendance register, keyed on the Import_Attendance securable,
    ''' with errors logged under this handler's name.
    ''' </summary>
    Private Sub ImportAttendanceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImportAttendanceToolStripMenuItem1.Click
        On Error GoTo ErrorHandler
        ' The wait cursor stays on through the checks and the form opening until ExitHandler or an
        ' early exit resets it.
        Me.Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Import_Attendance).ToString() + "").Length = 0 Then
                ' With no Import_Attendance row, a non-admin-level user is refused below even if
                ' they hold rights to other securables.
                AccessStatus = 3
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Import_Attendance).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The shared payroll flag is cleared before the import form opens. Whatever an earlier
            ' caller left in it, the form is reached from this menu with the flag False.
            TPFormMain.blnImportAttendanceforPayrollModule = False
            ' If the import form is already visible, it is only raised, so any state already on it
            ' stays as it was.
            If frmImportAttendance.Visible Then
                frmImportAttendance.BringToFront()
            Else
                frmImportAttendance.Show()
                frmImportAttendance.BringToFront()
            End If
        End If
ExitHandler:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Errors.LogError(Err.Description, "frmTaxProMainForm - ImportAttendanceToolStripMenuItem1_Click", True)
        Resume ExitHandler
    End Sub
#End Region

#Region "Mail Letter Formats"

    ''' <summary>
    ''' Access depends on the general Master securable rather than a letter-specific one, so any
    ''' user with a Master row can open the letter formats window. There is no On Error here, so an
    ''' exception from the permission lookup is not caught by this handler.
    ''' </summary>
    Private Sub LetterFormatsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LetterFormatsToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                ' A Master row with ReadWrite True gives status 1; any other value gives status 2
                ' and read-only mode, and the window still opens.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' This uses the same show-or-raise pattern on the letter format form's default
            ' instance.
            If frmEnterPrizeLetterFormat.Visible Then
                frmEnterPrizeLetterFormat.BringToFront()
            Else
                frmEnterPrizeLetterFormat.Show()
                frmEnterPrizeLetterFormat.BringToFront()
            End If
        End If
    End Sub

#End Region
#Region "Employee Transfer Application"
    ''' <summary>
    ''' Whatever the menu item's name, this handler opens the employee transfer application window.
    ''' It uses the organisation, company and Master-securable checks.
    ''' </summary>
    Private Sub EmployeeManagementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmployeeManagementToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                ' Example: a non-admin user whose Master row has ReadWrite False gets AccessStatus
                ' 2 and blnReadOnly True, and still reaches the transfer window.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            ' Status 2 never blocks; only status 3 without blnAdminLevel ends the handler here.
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If frmEmployeeTransferApplication.Visible Then
                frmEmployeeTransferApplication.BringToFront()
            Else
                frmEmployeeTransferApplication.Show()
                frmEmployeeTransferApplication.BringToFront()
            End If
        End If
    End Sub
#End Region

#Region "Import Master Data From Any Attendance System"

    ''' <summary>
    ''' Opens the master data import window behind the same organisation, company and
    ''' Master-securable checks as the letter formats handler.
    ''' </summary>
    Private Sub ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                ' As in the other handlers, only the first Master row's ReadWrite is read.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The show-or-raise step runs only after every check has passed, so a refused user
            ' never triggers form creation.
            If frmImportMasterData.Visible Then
                frmImportMasterData.BringToFront()
            Else
                frmImportMasterData.Show()
                frmImportMasterData.BringToFront()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Being Public, this can also be called from outside this form as well as by the menu click.
    ''' Sender and e are never read, so any values may be passed.
    ''' </summary>
    Public Sub ImportMasterDataFromExcelSheetToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImportMasterDataFromExcelSheetToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                ' Without a Master row, status 3 refuses a non-admin-level user below.
                AccessStatus = 3
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' This opens the Excel import window through its default instance, reusing it if it is
            ' already visible.
            If frmImportFromExcell.Visible Then
                frmImportFromExcell.BringToFront()
            Else
                frmImportFromExcell.Show()
                frmImportFromExcell.BringToFront()
            End If
        End If
    End Sub

#End Region

#Region "Menu Item: Server Settings"

    ''' <summary>
    ''' The settings handlers check only the pending-update flag, not intDeductorAssesseeNo, so they
    ''' can open before any company is selected.
    ''' </summary>
    Private Sub ServerSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServerSettingsToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables.Count = 0 OrElse frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            ' With an empty DataSet, only blnAdminLevel or an ADMIN user level lets the user reach
            ' application settings.
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' This opens the application settings form's default instance, or raises it if already
            ' open.
            If frmApplicationSetting.Visible Then
                frmApplicationSetting.BringToFront()
            Else
                frmApplicationSetting.Show()
                frmApplicationSetting.BringToFront()
            End If
        End If
    End Sub
#End Region

#Region "Menu Item: SQL Server User Management"

    ''' <summary>
    ''' Uses the same gate as server settings, including the empty-table guard, and then shows the
    ''' SQL Server user window.
    ''' </summary>
    Private Sub SQLServerUserManagementToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SQLServerUserManagementToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables.Count = 0 OrElse frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The window opens even at status 2; blnReadOnly is then True for whatever reads it
            ' afterwards.
            If frmSQLServerUser.Visible Then
                frmSQLServerUser.BringToFront()
            Else
                frmSQLServerUser.Show()
                frmSQLServerUser.BringToFront()
            End If
        End If
    End Sub
#End Region

#Region "User Management"
    ''' <summary>
    ''' Only blnAdminLevel decides access here. The ADMIN user-level text, the permission table, the
    ''' pending-update flag and the company selection are not consulted. A user whose Master row has
    ''' ReadWrite True but who lacks blnAdminLevel is refused.
    ''' </summary>
    Public Sub UserManagementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserManagementToolStripMenuItem.Click
        If Not blnAdminLevel Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' AccessStatus and blnReadOnly are not set by this handler, so they keep whatever an
        ' earlier handler stored.
        If frmEnterPrizePermissionSettings.Visible Then
            frmEnterPrizePermissionSettings.BringToFront()
        Else
            frmEnterPrizePermissionSettings.Show()
            frmEnterPrizePermissionSettings.BringToFront()
        End If
    End Sub
#End Region

#Region "Master Settings"

    ''' <summary>
    ''' Whatever the region name, this handler opens the deletion password form behind the Master
    ''' securable, with no company check.
    ''' </summary>
    Private Sub MasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MasterToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables.Count = 0 OrElse frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The show-or-raise step runs only after the checks above have passed.
            If frmSetDeletionPassword.Visible Then
                frmSetDeletionPassword.BringToFront()
            Else
                frmSetDeletionPassword.Show()
                frmSetDeletionPassword.BringToFront()
            End If
        End If
    End Sub
#End Region

#Region "E-Mail Settings"
    ''' <summary>
    ''' This gives mail settings the same access rules as the other settings windows: the
    ''' pending-update flag and Master rights, but no company check.
    ''' </summary>
    Private Sub MailSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MailSettingsToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables.Count = 0 OrElse frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.Master).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' If the mail settings form is already open, it is only raised, so unsaved input on it
            ' is kept.
            If frmE_mailSetting.Visible Then
                frmE_mailSetting.BringToFront()

            Else
                frmE_mailSetting.Show()
                frmE_mailSetting.BringToFront()

            End If
        End If
    End Sub
#End Region

#Region "Report Summary"
    ''' <summary>
    ''' Access here depends on the MIS_Reports securable, so Master rights alone do not open the
    ''' reports window.
    ''' </summary>
    Private Sub MISReportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MISReportsToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.MIS_Reports).ToString() + "").Length = 0 Then
                AccessStatus = 3
            Else
                ' A MIS_Reports row with ReadWrite False still opens the reports window, with
                ' AccessStatus 2 and blnReadOnly True.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" + System.Convert.ToInt64(Securables.MIS_Reports).ToString() + "")(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If

            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' This opens the MIS reports form's default instance, or raises it if it is already
            ' visible.
            If frmMISReports.Visible Then
                frmMISReports.BringToFront()
            Else
                frmMISReports.Show()
                frmMISReports.BringToFront()
            End If
        End If

    End Sub

#End Region

End Class
