Imports Microsoft.VisualBasic
Imports BrivoTra.Errors
Imports System.Deployment.Application
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports BrivoTra.frmTaxProMainForm.UpgradeBackupRestore
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the PF summary report after the rights check for PFSummaryReportPermission. Unlike the
    ''' employee and shift commands, it does not require intDeductorAssesseeNo to be set and does
    ''' not switch to the wait cursor.
    ''' </summary>
    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        ' Any runtime error from here on, such as a missing permissions table or a failing Show,
        ' jumps to L1; the handler never lets an exception escape to the menu.
        On Error GoTo L1
        ' Every command except organisation details and employee code generation refuses to run
        ' while blnWorkInitialised is True. This test always comes before the organisation and
        ' rights checks.
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' AccessStatus and blnReadOnly live outside this method, and each command overwrites them
        ' for its own securable just before showing its screen. UCase makes the test
        ' case-insensitive, so "admin" or "Admin" also gets full access without any row in
        ' UserPermissions.
        If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = UserAccessStatus.FullAccess
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.PFSummaryReportPermission).ToString & "").Length = 0 Then
            AccessStatus = UserAccessStatus.NotAuthorised
        Else
            ' If several rows match the securable, only the first is read. Its ReadWrite value
            ' decides between full and read-only access.
            If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.PFSummaryReportPermission).ToString & "")(0)("ReadWrite") = True Then
                AccessStatus = UserAccessStatus.FullAccess
                blnReadOnly = False
            Else
                AccessStatus = UserAccessStatus.ReadOnly
                blnReadOnly = True

            End If
        End If
        ' A NotAuthorised user gets through only when blnAdminLevel is True. A ReadOnly user still
        ' gets the screen, with blnReadOnly set to True.
        If (blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised) Then
            ' The cursor is reset on this path although the handler never set the wait cursor.
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub

        Else
            ' frmPFSummaryReport is the default instance, so a second click brings the open report
            ' forward instead of opening another copy.
            If frmPFSummaryReport.Visible = False Then
                frmPFSummaryReport.Show()
                frmPFSummaryReport.BringToFront()
            Else
                frmPFSummaryReport.BringToFront()
            End If

        End If
' Without this Exit Sub, the normal path would fall through into the L1 handler and log an empty
' error.
L0:     Exit Sub
' Resume L0 clears the error and leaves through L0, so a failure is logged and the report is
' simply not shown.
L1:     LogError(Err.Description, "ToolStripMenuItem25_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Shows the employee index once three gates pass: initialisation, a selected organisation, and
    ''' EmployeePermission rights. Exceptions are caught and logged through LogError rather than
    ''' propagating to the menu, and Finally restores the cursor on every exit.
    ''' </summary>
    Public Sub EmployeeDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeDetailsToolStripMenuItem.Click
        Try
            ' The wait cursor stays up through the checks and the Show call, which is the slow
            ' part when the form opens for the first time.
            Me.Cursor = Cursors.WaitCursor
            If frmOrganisationIndex.blnWorkInitialised = True Then
                MsgBox("Please update the details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Zero in intDeductorAssesseeNo means no organisation is selected. Screens holding
            ' per-organisation data are refused until one is.
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Testing the admin level first means an admin never depends on UserPermissions being
            ' loaded. For anyone else, Tables(0) must exist, or the Select below throws and the
            ' Catch logs it.
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = UserAccessStatus.FullAccess
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.EmployeePermission).ToString & "").Length = 0 Then
                AccessStatus = UserAccessStatus.NotAuthorised
            Else
                ' Select runs a second time with the same filter instead of reusing the first
                ' result. Both calls see the same rows as long as the table is not changed between
                ' them.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.EmployeePermission).ToString & "")(0)("ReadWrite") = True Then
                    AccessStatus = UserAccessStatus.FullAccess
                    blnReadOnly = False
                Else
                    AccessStatus = UserAccessStatus.ReadOnly
                    blnReadOnly = True
                End If
            End If
            ' VB's And evaluates both operands. That is harmless here because both are plain
            ' reads. FullAccess and ReadOnly always pass, and NotAuthorised passes only when
            ' blnAdminLevel is True.
            If (blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised) Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                ' Finally would also reset the cursor on this Exit Sub, so this line only makes
                ' the reset happen before the message has closed.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Visible True means the default instance is already on screen, so it is only raised.
            ' Otherwise Show opens it modelessly, and BringToFront puts it above the other open
            ' screens.
            If frmEmployeeIndex.Visible = True Then
                frmEmployeeIndex.BringToFront()
            Else
                frmEmployeeIndex.Show()
                frmEmployeeIndex.BringToFront()
            End If

        Catch ex As Exception
            LogError(ex.Message, "EmployeeDetailsToolStripMenuItem_Click", True)
        Finally
            ' Finally also runs for each Exit Sub inside the Try, so every early return restores
            ' the default cursor.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the deductee index. Unlike the employee command, it has no intDeductorAssesseeNo test,
    ''' so it proceeds with no organisation selected, gated only by initialisation and
    ''' DeducteesPermission rights.
    ''' </summary>
    Public Sub DeducteeDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeducteeDetailsToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If frmOrganisationIndex.blnWorkInitialised = True Then
                MsgBox("Please update the details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Set before the rights check, so it stays True even when the user is then refused.
            frmOrganisationIndex.blnDeducteeStatus = True
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = UserAccessStatus.FullAccess
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.DeducteesPermission).ToString & "").Length = 0 Then
                AccessStatus = UserAccessStatus.NotAuthorised
            Else
                ' The ReadWrite value of the first matching row decides the mode. blnReadOnly is
                ' then read outside this handler, by whatever checks it.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.DeducteesPermission).ToString & "")(0)("ReadWrite") = True Then
                    AccessStatus = UserAccessStatus.FullAccess
                    blnReadOnly = False
                Else
                    AccessStatus = UserAccessStatus.ReadOnly
                    blnReadOnly = True
                End If
            End If
            If (blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised) Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Any exception from Show or BringToFront is caught below and logged under this
            ' handler's name, and Finally still resets the cursor.
            If frmDeducteeIndex.Visible = True Then
                frmDeducteeIndex.BringToFront()
            Else
                frmDeducteeIndex.Show()
                frmDeducteeIndex.BringToFront()
            End If
        Catch ex As Exception
            LogError(ex.Message, "DeducteeDetailsToolStripMenuItem_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' This command performs no initialisation, organisation or rights check. It only brings
    ''' frmOrganisationIndex forward and never calls Show on it.
    ''' </summary>
    Private Sub OrganisationDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrganisationDetailsToolStripMenuItem.Click
        ' The wait cursor is set and reset around a single z-order call, so it is visible only for
        ' the moment BringToFront takes.
        Try
            Me.Cursor = Cursors.WaitCursor

            ' BringToFront changes only the z-order and does not change Visible, so a hidden
            ' frmOrganisationIndex stays hidden after this command.
            frmOrganisationIndex.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "OrganisationDetailsToolStripMenuItem_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens the holiday list behind the same three gates as the employee command, using the
    ''' HolidayPermission securable, with Finally restoring the cursor on every path.
    ''' </summary>
    Private Sub HolidayControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HolidayControlToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If frmOrganisationIndex.blnWorkInitialised = True Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Holidays are kept per organisation in this program's flow, so the screen is refused
            ' while intDeductorAssesseeNo is still zero.
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = UserAccessStatus.FullAccess
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.HolidayPermission).ToString & "").Length = 0 Then
                AccessStatus = UserAccessStatus.NotAuthorised
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.HolidayPermission).ToString & "")(0)("ReadWrite") = True Then
                    AccessStatus = UserAccessStatus.FullAccess
                    blnReadOnly = False
                Else
                    AccessStatus = UserAccessStatus.ReadOnly
                    blnReadOnly = True
                End If
            End If
            If (blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised) Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' The default instance is reused, so a second click raises the same window rather than
            ' creating another.
            If frmHolidayList.Visible = True Then
                frmHolidayList.BringToFront()
            Else
                frmHolidayList.Show()
                frmHolidayList.BringToFront()
            End If

        Catch ex As Exception
            ' The logged name is HolidaysListToolStripMenuItem1_Click, not this handler's name, so
            ' log searches for this command need that text.
            LogError(ex.Message, "HolidaysListToolStripMenuItem1_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens shift management behind the three gates, keyed to ShiftControlPermission, using On
    ''' Error labels instead of Try. Early refusals leave through GoTo L0, so the cursor reset at L0
    ''' also covers them.
    ''' </summary>
    Private Sub ShiftControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftControlToolStripMenuItem.Click
        ' On Error routes any failure to L1, which logs it and resumes at L0, so the cursor is
        ' reset on the error path.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        ' GoTo L0 rather than Exit Sub is what restores the cursor on this refusal, because no
        ' Finally block exists in this handler.
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            GoTo L0
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            GoTo L0
        End If
        If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = UserAccessStatus.FullAccess
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.ShiftControlPermission).ToString & "").Length = 0 Then
            AccessStatus = UserAccessStatus.NotAuthorised
        Else
            If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.ShiftControlPermission).ToString & "")(0)("ReadWrite") = True Then
                AccessStatus = UserAccessStatus.FullAccess
                blnReadOnly = False
            Else
                AccessStatus = UserAccessStatus.ReadOnly
                blnReadOnly = True
            End If
        End If
        If (blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised) Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            ' This Exit Sub bypasses L0, which is why the line above resets the cursor itself.
            Exit Sub
        End If
        ' Reached with AccessStatus set to FullAccess or ReadOnly, or NotAuthorised with
        ' blnAdminLevel True. The shift form gets no argument and can only pick up the mode from
        ' shared state such as blnReadOnly.
        If frmShiftManagement.Visible = True Then
            frmShiftManagement.BringToFront()
        Else
            frmShiftManagement.Show()
            frmShiftManagement.BringToFront()
        End If
' The normal path and both GoTo exits meet here, and the Exit Sub after it keeps control from
' falling into L1.
L0:     Me.Cursor = Cursors.Default
        Exit Sub
' Logged with the form name as a prefix, unlike the other handlers here.
L1:     LogError(Err.Description, "frmTaxProMainForm - ShiftControlToolStripMenuItem_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Built exactly like the shift control command but checked against
    ''' ShiftRotatingControlPermission. Errors are logged without the form-name prefix.
    ''' </summary>
    Private Sub ShiftRotattionCOntrolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftRotattionCOntrolToolStripMenuItem.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            GoTo L0
        End If
        ' Organisation zero exits through L0, so the wait cursor set above is cleared.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            GoTo L0
        End If
        If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = UserAccessStatus.FullAccess
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.ShiftRotatingControlPermission).ToString & "").Length = 0 Then
            AccessStatus = UserAccessStatus.NotAuthorised
        Else
            If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(Securable.ShiftRotatingControlPermission).ToString & "")(0)("ReadWrite") = True Then
                AccessStatus = UserAccessStatus.FullAccess
                blnReadOnly = False
            Else
                AccessStatus = UserAccessStatus.ReadOnly
                blnReadOnly = True
            End If
        End If
        ' A refused user leaves by Exit Sub after resetting the cursor directly, skipping L0.
        If (blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised) Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Showing the rotation form modelessly returns at once, so the main form stays usable
        ' alongside it.
        If frmShiftRotation.Visible = True Then
            frmShiftRotation.BringToFront()
        Else
            frmShiftRotation.Show()
            frmShiftRotation.BringToFront()
        End If
' Shared exit for success and the two early refusals. Resume L0 in the handler below also ends
' here after logging.
L0:     Me.Cursor = Cursors.Default
        Exit Sub
L1:     LogError(Err.Description, "ShiftRotattionCOntrolToolStripMenuItem_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' The challan, attendance, state form, payslip and ESIC commands from here on check only
    ''' initialisation and organisation. No UserPermissions lookup guards them.
    ''' </summary>
    Private Sub Challan281ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Challan281ToolStripMenuItem.Click
        ' No wait cursor and no error handler are used here, so an exception from Show leaves this
        ' Click handler unhandled.
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The 281 challan screen needs an organisation, and zero means none has been picked yet.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The default instance is raised if open or shown otherwise, the same reuse pattern as
        ' every other screen command here.
        If frmChallan281.Visible = True Then
            frmChallan281.BringToFront()
        Else
            frmChallan281.Show()
            frmChallan281.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Runs with no checks at all, so it opens even while blnWorkInitialised is True or no
    ''' organisation is selected.
    ''' </summary>
    Private Sub EmployeeCodeGenerationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeCodeGenerationToolStripMenuItem.Click
        ' With no checks, code generation stays reachable before an organisation exists or while
        ' blnWorkInitialised is True, and it is never checked against UserPermissions.
        If frmEmployeeCodeGeneration.Visible = True Then
            frmEmployeeCodeGeneration.BringToFront()
        Else
            frmEmployeeCodeGeneration.Show()
            frmEmployeeCodeGeneration.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' The manual attendance entry needs completed initialisation and a selected organisation. It
    ''' has no rights lookup, so any user who reaches the menu item can open it.
    ''' </summary>
    Private Sub ManualAttendanceEntryFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualAttendanceEntryFormToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmManualAttendanceEntry.Visible = True Then
            frmManualAttendanceEntry.BringToFront()
        Else
            frmManualAttendanceEntry.Show()
            frmManualAttendanceEntry.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the Karnataka state form. Its organisation prompt reads "Select Company /
    ''' Organisation" instead of the wording used by the other commands.
    ''' </summary>
    Private Sub KARNATAKAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KARNATAKAToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Same show-or-raise pattern, applied to frmForm5AKarnataka.
        If frmForm5AKarnataka.Visible = True Then
            frmForm5AKarnataka.BringToFront()
        Else
            frmForm5AKarnataka.Show()
            frmForm5AKarnataka.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Maharashtra menu entry, gated like the Karnataka command, opening frmFormProfessionTax.
    ''' </summary>
    Private Sub MAHARASHTRAToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAHARASHTRAToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This refusal resets the cursor before leaving, matching the Karnataka handler.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If frmFormProfessionTax.Visible = True Then
            frmFormProfessionTax.BringToFront()
        Else
            frmFormProfessionTax.Show()
            frmFormProfessionTax.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmDemoExtension in extend-demo mode. The dialog gets no arguments; the only mode
    ''' information this command supplies is the flag pair set below.
    ''' </summary>
    Private Sub ExtendDemoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtendDemoToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This flag pair is the only difference between the three demo and licence commands.
        ' Extend sets (False, True), import sets (True, False) and run sets both False. They are
        ' set before the dialog opens, and no command here sets both True.
        blnImportLicenseFile = False
        blnExtendDemo = True
        ' If the dialog is already visible, only BringToFront runs, but the flags have still been
        ' overwritten by this command.
        If frmDemoExtension.Visible = True Then
            frmDemoExtension.BringToFront()
        Else
            ' ShowDialog is modal, so the following BringToFront runs only after the dialog has
            ' closed.
            frmDemoExtension.ShowDialog()
            frmDemoExtension.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog as the extend command, put into licence-import mode by the flag pair below.
    ''' </summary>
    Private Sub mnuImportLicenseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportLicenseFile.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This is the only command here that sets blnImportLicenseFile to True.
        blnImportLicenseFile = True
        blnExtendDemo = False
        ' The dialog is opened modally when hidden, so this handler blocks until it closes.
        If frmDemoExtension.Visible = True Then
            frmDemoExtension.BringToFront()
        Else
            frmDemoExtension.ShowDialog()
            frmDemoExtension.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog with both flags cleared, the third mode of frmDemoExtension.
    ''' </summary>
    Private Sub mnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRun.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Clearing both flags keeps a value left by an earlier extend or import click from
        ' carrying into this run.
        blnImportLicenseFile = False
        blnExtendDemo = False
        If frmDemoExtension.Visible = True Then
            frmDemoExtension.BringToFront()
        Else
            frmDemoExtension.ShowDialog()
            frmDemoExtension.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Payslip settings, gated only by initialisation and a selected organisation, with no wait
    ''' cursor or error handling.
    ''' </summary>
    Private Sub mnuPayslipSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPayslipSettings.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' An open payslip window is raised instead of being shown again.
        If frmPaySlip.Visible = True Then
            frmPaySlip.BringToFront()
        Else
            frmPaySlip.Show()
            frmPaySlip.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm2 for additions in family members, behind the same two gates as the other form
    ''' commands.
    ''' </summary>
    Private Sub mnuAdditionInFamilyMembers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdditionInFamilyMembers.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A zero organisation number refuses the screen with the standard prompt.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmForm2.Visible = True Then
            frmForm2.BringToFront()
        Else
            frmForm2.Show()
            frmForm2.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm5A behind the initialisation and organisation gates. Note the different form
    ''' from the Karnataka command's frmForm5AKarnataka.
    ''' </summary>
    Private Sub mnuAdvanceOfPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdvanceOfPayment.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The show-or-raise reuse applies to frmForm5A's default instance.
        If frmForm5A.Visible = True Then
            frmForm5A.BringToFront()
        Else
            frmForm5A.Show()
            frmForm5A.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the ESIC challan screen, distinct from the 281 challan command above, behind the same
    ''' two gates.
    ''' </summary>
    Private Sub ChallanToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' An open challan window is brought forward rather than opened again.
        If frmESICChallan.Visible = True Then
            frmESICChallan.BringToFront()
        Else
            frmESICChallan.Show()
            frmESICChallan.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm1ESIC for the ESIC declaration. There is no rights lookup, as with the other
    ''' ESIC commands.
    ''' </summary>
    Private Sub mnuEsicDeclaration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsicDeclaration.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Show is modeless, so control returns to the main form immediately.
        If frmForm1ESIC.Visible = True Then
            frmForm1ESIC.BringToFront()
        Else
            frmForm1ESIC.Show()
            frmForm1ESIC.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Opens frmForm1A for the ESIC family declaration, gated like the ESIC declaration command.
    ''' </summary>
    Private Sub mnuESICFamilyDeclaration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuESICFamilyDeclaration.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The same default instance is reused across clicks.
        If frmForm1A.Visible = True Then
            frmForm1A.BringToFront()
        Else
            frmForm1A.Show()
            frmForm1A.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm01AESIC for the annual factory information, the last of the two-gate commands.
    ''' </summary>
    Private Sub mnuAnnualFactoryInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnnualFactoryInformation.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Raised if already visible, otherwise shown and raised, like every screen command in this
        ' class.
        If frmForm01AESIC.Visible = True Then
            frmForm01AESIC.BringToFront()
        Else
            frmForm01AESIC.Show()
            frmForm01AESIC.BringToFront()
        End If
    End Sub

End Class
