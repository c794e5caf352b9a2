Option Explicit On
Imports System.Data
Imports System.Web
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports TaxProUpdate
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports TeamNet.Data.FileExport

Partial Public Class frmTaxProMainForm
    Inherits Form


    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' The pending-setup check runs before the organisation check, so unfinished setup is
        ' reported even when an organisation is chosen. An intDeductorAssesseeNo of 0 means no
        ' organisation is selected. Every handler in this file applies these two gates in this
        ' order.
        If frmOrganisationIndex.blnWorkInitialised Then
            ' Shown with no change to the cursor, since this handler never sets the wait cursor.
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            ' Only this branch resets the cursor. The setup branch above and the open branch below
            ' leave the cursor as it is.
            Me.Cursor = Cursors.Default
        Else
            ' The same form reference is reused. If it is already open, it is only raised, so
            ' repeated clicks never open a second window.
            If frmNominationForm.Visible Then
                frmNominationForm.BringToFront()
            Else
                frmNominationForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same two gates and the same reuse rule as the nomination handler, here for
    ''' frmPFRegistrationForm. No securable or user level is consulted.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmPFRegistrationForm.Visible Then
                frmPFRegistrationForm.BringToFront()
            Else
                frmPFRegistrationForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gates as above, then raises frmChallanForEmployeePF or shows it.
    ''' </summary>
    Private Sub MonthlyChallanToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MonthlyChallanToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmChallanForEmployeePF.Visible Then
                frmChallanForEmployeePF.BringToFront()
            Else
                frmChallanForEmployeePF.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gates as above for frmForm12A.
    ''' </summary>
    Private Sub FormNo12AToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo12AToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmForm12A.Visible Then
                frmForm12A.BringToFront()
            Else
                frmForm12A.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The window opened here is frmForm15, behind the same two gates.
    ''' </summary>
    Private Sub FormNo5ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo5ToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmForm15.Visible Then
                frmForm15.BringToFront()
            Else
                frmForm15.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gates as above for frmForm10.
    ''' </summary>
    Private Sub FormNo10ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo10ToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmForm10.Visible Then
                frmForm10.BringToFront()
            Else
                frmForm10.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gates for frmAnnualReturn2. From here down, every form-opening handler follows
    ''' a fresh Show with BringToFront.
    ''' </summary>
    Private Sub FormNo3AToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo3AToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmAnnualReturn2.Visible Then
                frmAnnualReturn2.BringToFront()
            Else
                ' BringToFront after Show keeps the newly shown window above the other open
                ' windows.
                frmAnnualReturn2.Show()
                frmAnnualReturn2.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same gates for PFAnnualReturn1, with Show followed by BringToFront.
    ''' </summary>
    Private Sub FormNo6AToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo6AToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If PFAnnualReturn1.Visible Then
                PFAnnualReturn1.BringToFront()
            Else
                PFAnnualReturn1.Show()
                PFAnnualReturn1.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same gates for frmPFForm10C.
    ''' </summary>
    Private Sub FormNo10CToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo10CToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmPFForm10C.Visible Then
                frmPFForm10C.BringToFront()
            Else
                frmPFForm10C.Show()
                frmPFForm10C.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same gates for frmPfWithdrawalForm.
    ''' </summary>
    Private Sub FormNo19ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FormNo19ToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmPfWithdrawalForm.Visible Then
                frmPfWithdrawalForm.BringToFront()
            Else
                frmPfWithdrawalForm.Show()
                frmPfWithdrawalForm.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gates for frmFormChallan8.
    ''' </summary>
    Private Sub Challan8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Challan8ToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
        Else
            If frmFormChallan8.Visible Then
                frmFormChallan8.BringToFront()
            Else
                frmFormChallan8.Show()
                frmFormChallan8.BringToFront()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the TDS computation window only after three gates: pending setup, a selected
    ''' organisation, and the permission for securable 30. Being Public, it can be called directly
    ''' as well as from the menu.
    ''' </summary>
    Public Sub DefineTDSDetailsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DefineTDSDetailsToolStripMenuItem1.Click
        ' Finally restores the default cursor on every exit, including the Exit Sub branches and a
        ' logged exception.
        Try
            ' The wait cursor is set before any gate is checked, so every path has to clear it.
            Cursor = Cursors.WaitCursor
            If frmOrganisationIndex.blnWorkInitialised Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(30).ToString & "").Length = 0 Then
                AccessStatus = 3
            ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(30).ToString & "")(0)("ReadWrite") = True Then
                AccessStatus = 1
                blnReadOnly = False
            Else
                ' AccessStatus and blnReadOnly are declared outside this method, so the values set
                ' here remain after it returns.
                AccessStatus = 2
                blnReadOnly = True
            End If
            ' Denial needs both conditions, so a user with blnAdminLevel set opens the form even
            ' without a permission row. AccessStatus 2 still opens the form, with blnReadOnly
            ' True.
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are noy authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf frmTDSComputation.Visible Then
                frmTDSComputation.BringToFront()
            Else
                frmTDSComputation.Show()
                frmTDSComputation.BringToFront()
            End If

        Catch ex As Exception
            ' The exception is logged and swallowed here, so a failure while opening the form does
            ' not propagate out of the click handler.
            Errors.LogError(ex.Message, "DefineTDSDetailsToolStripMenuItem_Click", True)
            Exit Sub

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Makes the same access decision as the TDS handler, for securable 22, but uses On Error
    ''' handling instead of Try...Finally, and opens frmCustomize.
    ''' </summary>
    Private Sub AttendanceCodesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AttendanceCodesToolStripMenuItem1.Click
        ' Any runtime error jumps to L1, is logged, and resumes at L0, where the cursor is reset.
        ' The early Exit Sub branches never reach L0, which is why each one resets the cursor
        ' itself.
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default

            Exit Sub
        ElseIf UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(22).ToString & "").Length = 0 Then
            AccessStatus = 3
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(22).ToString & "")(0)("ReadWrite") = True Then
            AccessStatus = 1
            blnReadOnly = False
        Else
            AccessStatus = 2
            blnReadOnly = True
        End If

        ' A read-only user passes this check. Only the combination of no admin level and no
        ' permission row is refused.
        If blnAdminLevel = False And AccessStatus = 3 Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf frmCustomize.Visible Then
            frmCustomize.BringToFront()
        Else
            frmCustomize.Show()
            frmCustomize.BringToFront()
        End If

' Normal completion and the error path both end here, so the wait cursor is cleared on either
' route that reaches this label.
L0:
        Cursor = Cursors.Default
        ' Exit Sub here stops the normal path from falling through into the error block at L1.
        Exit Sub
L1:
        ' Logs Err.Description, with text naming this handler as the source.
        Errors.LogError(Err.Description, "frmTaxProMainForm - AttendanceCodesToolStripMenuItem1_Click", True)
        ' Resume L0 clears the pending error and continues at L0, so the cursor reset also runs
        ' after a failure.
        Resume L0
    End Sub

    ''' <summary>
    ''' Follows the same flow as the attendance-codes handler, checking securable 23 and opening
    ''' frmConfigureAttendanceManager.
    ''' </summary>
    Private Sub AttendanceManagerToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AttendanceManagerToolStripMenuItem1.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default

            Exit Sub
        ElseIf UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(23).ToString & "").Length = 0 Then
            AccessStatus = 3
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(23).ToString & "")(0)("ReadWrite") = True Then
            AccessStatus = 1
            blnReadOnly = False
        Else
            AccessStatus = 2
            blnReadOnly = True
        End If

        ' A read-only user passes this check. Only the combination of no admin level and no
        ' permission row is refused.
        If blnAdminLevel = False And AccessStatus = 3 Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf frmConfigureAttendanceManager.Visible Then
            frmConfigureAttendanceManager.BringToFront()
        Else
            frmConfigureAttendanceManager.Show()
            frmConfigureAttendanceManager.BringToFront()
        End If
' Reached both after a normal open and through Resume L0 from L1.
L0:
        Cursor = Cursors.Default
        Exit Sub
' Any runtime error above, whether from the permission lookup or from Show, is caught here and
' logged rather than raised to the caller.
L1:
        Errors.LogError(Err.Description, "frmTaxProMainForm - AttendanceManagerToolStripMenuItem1_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same gates with securable 24, but starts a separate program from the application's
    ''' folder instead of opening a form.
    ''' </summary>
    Private Sub DailyAttendanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DailyAttendanceToolStripMenuItem.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default

            Exit Sub
        ElseIf UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(24).ToString & "").Length = 0 Then
            AccessStatus = 3
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(24).ToString & "")(0)("ReadWrite") = True Then
            AccessStatus = 1
            blnReadOnly = False
        Else
            AccessStatus = 2
            blnReadOnly = True
        End If

        ' Read-only access (AccessStatus 2) still launches the program. The Shell call passes no
        ' arguments, so neither AccessStatus nor blnReadOnly reaches the started program through
        ' this call.
        If blnAdminLevel = False And AccessStatus = 3 Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf My.Computer.FileSystem.FileExists(Application.StartupPath & "\Employee Login.exe") Then
            ' Shell starts the program maximized and focused. Because its Wait argument defaults
            ' to False, Shell returns at once and this handler does not wait for the program to
            ' close.
            Shell(Application.StartupPath & "\Employee Login.exe", AppWinStyle.MaximizedFocus)
        Else
            MsgBox("Please Install Employee Login Utility.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
' After a successful launch, control falls through to here and the cursor returns to the default.
L0:
        Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmTaxProMainForm - DailyAttendanceToolStripMenuItem_Click", True)
        Resume L0
    End Sub
    ''' <summary>
    ''' Follows the same flow with securable 25, opening frmRequestApproval.
    ''' </summary>
    Private Sub RequestApprovalToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RequestApprovalToolStripMenuItem1.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default

            Exit Sub
        ElseIf UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(25).ToString & "").Length = 0 Then
            AccessStatus = 3
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(25).ToString & "")(0)("ReadWrite") = True Then
            AccessStatus = 1
            blnReadOnly = False
        Else
            AccessStatus = 2
            blnReadOnly = True
        End If

        ' At this point AccessStatus is always 1, 2 or 3, because every branch above that does not
        ' exit assigns one of those values.
        If blnAdminLevel = False And AccessStatus = 3 Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf frmRequestApproval.Visible Then
            frmRequestApproval.BringToFront()
        Else
            frmRequestApproval.Show()
            frmRequestApproval.BringToFront()
        End If
L0:
        Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmTaxProMainForm - RequestApprovalToolStripMenuItem1_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Follows the same flow with securable 26, opening frmLeaveManagement.
    ''' </summary>
    Private Sub LeaveManagementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeaveManagementToolStripMenuItem.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(26).ToString & "").Length = 0 Then
            AccessStatus = 3
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(26).ToString & "")(0)("ReadWrite") = True Then
            AccessStatus = 1
            blnReadOnly = False
        Else
            AccessStatus = 2
            blnReadOnly = True
        End If

        If blnAdminLevel = False And AccessStatus = 3 Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf frmLeaveManagement.Visible Then
            frmLeaveManagement.BringToFront()
        Else
            frmLeaveManagement.Show()
            frmLeaveManagement.BringToFront()
        End If
' Both normal completion and Resume L0 end here, so the cursor is cleared on either route.
L0:
        Cursor = Cursors.Default
        Exit Sub
' A runtime error from the gates, the permission lookup or Show jumps here. It is logged, and
' control returns to L0.
L1:
        Errors.LogError(Err.Description, "frmTaxProMainForm - ShiftDetailsToolStripMenuItem_Click", True)
        Resume L0
    End Sub
End Class
