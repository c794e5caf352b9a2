' Handles the main window's menu, context-menu and status-label clicks for payroll, statutory
' return, attendance, reporting and help screens. Most handlers follow one gate: show a message
' when frmOrganisationIndex.blnWorkInitialised is set, stop when no organisation is selected
' (intDeductorAssesseeNo is 0), then raise the target form if it is already visible or show and
' raise it otherwise. Two handlers also check permissions against
' frmOrganisationIndex.UserPermissions and write the shared AccessStatus and blnReadOnly values
' before opening their form. Data reaches the opened forms through shared values such as
' intDeductorAssesseeNo and intDeductorId, or through fields set on those forms, rather than
' through arguments.
Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

#Region "Form Events"

#Region "MENU CLICK CODE"


#Region " Menu ESIC Click Code"


    ''' <summary>
    ''' Opens the ESIC employee register form. The blnWorkInitialised message here only informs;
    ''' control goes on to the organisation check, and only a zero intDeductorAssesseeNo stops the
    ''' handler before the form is shown.
    ''' </summary>
    Private Sub mnuESICEmployeeRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuESICEmployeeRegister.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' The form's default instance is reused. If it is already on screen it is only raised;
        ' otherwise Show opens it modelessly and BringToFront puts it above the main window.
        If frmForm6_ESIC.Visible = True Then
            frmForm6_ESIC.BringToFront()
        Else
            frmForm6_ESIC.Show()
            frmForm6_ESIC.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same two-step gate as the ESIC register handler, then opens frmForm3ESIC.
    ''' </summary>
    Private Sub mnuReturnOfDeclaration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturnOfDeclaration.Click

        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmForm3ESIC.Visible = True Then
            frmForm3ESIC.BringToFront()
        Else
            frmForm3ESIC.Show()
            frmForm3ESIC.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm5 after the message and the organisation check.
    ''' </summary>
    Private Sub mnuReturnOfContributions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturnOfContributions.Click

        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmForm5.Visible = True Then
            frmForm5.BringToFront()
        Else
            frmForm5.Show()
            frmForm5.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmFormsPBAct behind the same gate.
    ''' </summary>
    Private Sub mnuBonusForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBonusForm.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmFormsPBAct.Visible = True Then
            frmFormsPBAct.BringToFront()
        Else
            frmFormsPBAct.Show()
            frmFormsPBAct.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Public, unlike its sibling handlers, so it can be called from outside the class. It runs a
    ''' longer chain of gates than the other menu handlers, and each gate ends the sub: unregistered
    ''' demo licence, pending work initialisation, no organisation, payroll module not activated,
    ''' and finally no permission for securable 32.
    ''' </summary>
    Public Sub mnuMonthlyPaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonthlyPaymentDetails.Click
        Try
            ' The wait cursor is set inside the Try, so the Finally block restores it on every
            ' Exit Sub below and on any exception.
            Me.Cursor = Cursors.WaitCursor
            ' VB's Or and And do not short-circuit, so both sides are evaluated. For example, a
            ' DEMO_ACTIVE licence with strRegisteredFreeUser "Yes" but a 9-digit mobile number
            ' gets the registration dialog. A licence type other than the two demo values never
            ' does.
            If (strRegisteredFreeUser <> "Yes" Or strRegisteredMobileNo.Length <> 10) And (LicenseType = License_Type.DEMO_ACTIVE Or LicenseType = License_Type.DEMO_EXPIRED) Then
                ' ShowDialog is modal, so the following BringToFront runs only after the dialog
                ' closes. The handler then exits without opening the payment form.
                frmRegisterFreeLicense.ShowDialog()
                frmRegisterFreeLicense.BringToFront()
                Exit Sub
            End If
            ' Unlike most handlers in this file, a pending work initialisation stops this one.
            If frmOrganisationIndex.blnWorkInitialised = True Then
                MsgBox("Please update the details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If (intDeductorAssesseeNo = 0) Then
                MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' A Tag value of 1 on MenuPayroll blocks the payroll screen with the activation
            ' message.
            If MenuPayroll.Tag = 1 Then
                MsgBox("Payroll Module is not activated in your License.To activate contact Contoso Pvt.Ltd." & vbCrLf & "Ph.:0100-5550100", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Any letter case of "admin" in strAccessUserLevel grants full access (AccessStatus 1)
            ' without writing blnReadOnly. Other users are looked up with the filter
            ' "Securables=32", since Convert.ToInt64(32).ToString yields "32". No matching row
            ' gives 3, meaning no access. A first row with ReadWrite True gives 1 and makes
            ' blnReadOnly False. Any other first row gives 2 and makes blnReadOnly True.
            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(32).ToString).Length = 0 Then
                    AccessStatus = 3
                ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(32).ToString)(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If
            End If
            ' Only status 3 is refused, and only when blnAdminLevel is False. Read-only users
            ' (status 2) still get the form, with blnReadOnly left True.
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are noy authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If frmDeductorWiseEmployeepaymentStructure.Visible = True Then
                frmDeductorWiseEmployeepaymentStructure.BringToFront()
            Else
                frmDeductorWiseEmployeepaymentStructure.Show()
                frmDeductorWiseEmployeepaymentStructure.BringToFront()
            End If
        Catch ex As Exception
            ' Any failure in the gates or while showing the form goes to Errors.LogError instead
            ' of propagating out of the click event.
            Errors.LogError(ex.Message, "TDSAuthorityDetailsToolStripMenuItem_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mnuWeeklyPaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeeklyPaymentDetails.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' LoadSalaryStructure runs before anything is shown, and its Boolean result decides the
        ' outcome. False leaves the form unopened, or not raised if it is already open. True shows
        ' or raises it.
        If frmWeeklyPaymentDetails.LoadSalaryStructure() = True Then
            If frmWeeklyPaymentDetails.Visible = True Then
                frmWeeklyPaymentDetails.BringToFront()
            Else
                frmWeeklyPaymentDetails.Show()
                frmWeeklyPaymentDetails.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens frmLeaveEncashment behind the usual message and organisation check.
    ''' </summary>
    Private Sub mnuLeaveEncashment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLeaveEncashment.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmLeaveEncashment.Visible = True Then
            frmLeaveEncashment.BringToFront()
        Else
            frmLeaveEncashment.Show()
            frmLeaveEncashment.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmAttaindenceRegForm without the work-initialisation or organisation checks.
    ''' </summary>
    Private Sub SetThemeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetThemeToolStripMenuItem.Click
        If frmAttaindenceRegForm.Visible = True Then
            frmAttaindenceRegForm.BringToFront()
        Else
            frmAttaindenceRegForm.Show()
            frmAttaindenceRegForm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current assessee number and deductor id into the form's fields on every click,
    ''' before the visibility test, so an already open form also receives the current values. No
    ''' organisation check is made, so an assessee number of 0 can be passed through.
    ''' </summary>
    Private Sub EmployeewiseLeaveStructureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeewiseLeaveStructureToolStripMenuItem.Click
        frmEmployeeWiseLeaveStructure.lnLeaveStructureOrganisationID = intDeductorAssesseeNo
        frmEmployeeWiseLeaveStructure.lnLeaveStructureOrgID = intDeductorId
        If frmEmployeeWiseLeaveStructure.Visible = True Then
            frmEmployeeWiseLeaveStructure.BringToFront()
        Else
            frmEmployeeWiseLeaveStructure.Show()
            frmEmployeeWiseLeaveStructure.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the bonus and incentive calculation form. Whether this menu item is visible is decided
    ''' in ContextMenuStrip2_Opening.
    ''' </summary>
    Private Sub BonusSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBonusSheet.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmBonusandIncentiveCalculation.Visible = True Then
            frmBonusandIncentiveCalculation.BringToFront()
        Else
            frmBonusandIncentiveCalculation.Show()
            frmBonusandIncentiveCalculation.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Runs each time ContextMenuStrip2 opens, so a change to
    ''' blnDoNotShowBonusColumnInPaymentDetails takes effect at the next opening. True shows
    ''' mnuBonusSheet and False hides it.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        If blnDoNotShowBonusColumnInPaymentDetails Then
            mnuBonusSheet.Visible = True
        Else
            mnuBonusSheet.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the full-and-final settlement form for the selected organisation.
    ''' </summary>
    Private Sub EmployeesFullFinalSettlementStatementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesFullFinalSettlementStatementsToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Cleared on each opening from this menu, so a True value left by other code does not
        ' carry into this opening.
        blnFullandFinalReportFromAttendance = False


        If frmEmployeeFinalSettelmentForm.Visible = True Then
            frmEmployeeFinalSettelmentForm.BringToFront()
        Else
            frmEmployeeFinalSettelmentForm.Show()
            frmEmployeeFinalSettelmentForm.BringToFront()
        End If
    End Sub


    ''' <summary>
    ''' Starts Windows Explorer, maximized and focused, on the folder that contains the running
    ''' executable. Shell returns at once without waiting for Explorer.
    ''' </summary>
    Private Sub ExploreApplicationFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExploreApplicationFolderToolStripMenuItem.Click
        Shell("EXPLORER.EXE " & Application.StartupPath, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens frmMapEmployee behind the usual gate.
    ''' </summary>
    Private Sub EmployeeMappingUtilityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeMappingUtilityToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmMapEmployee.Visible = True Then
            frmMapEmployee.BringToFront()
        Else
            frmMapEmployee.Show()
            frmMapEmployee.BringToFront()
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Opens frmTargetSheet. It sits outside the ESIC region but follows the same gate pattern.
    ''' </summary>
    Private Sub EmployeeTargetSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeTargetSheetToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmTargetSheet.Visible = True Then
            frmTargetSheet.BringToFront()
        Else
            frmTargetSheet.Show()
            frmTargetSheet.BringToFront()
        End If
    End Sub


    ''' <summary>
    ''' Opens frmOtherDeductionForEstimatedTDSComputation behind the usual gate.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmOtherDeductionForEstimatedTDSComputation.Visible = True Then
            frmOtherDeductionForEstimatedTDSComputation.BringToFront()
        Else
            frmOtherDeductionForEstimatedTDSComputation.Show()
            frmOtherDeductionForEstimatedTDSComputation.BringToFront()
        End If

    End Sub
#Region "Graphs /Charts "
    ''' <summary>
    ''' Uses the same permission scheme as mnuMonthlyPaymentDetails_Click, but for securable 44
    ''' (filter "Securables=44"). Here a pending work initialisation also stops the handler.
    ''' </summary>
    Private Sub GraphsChartsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphsChartsToolStripMenuItem.Click
        Try

            Me.Cursor = Cursors.WaitCursor


            If frmOrganisationIndex.blnWorkInitialised = True Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If (intDeductorAssesseeNo = 0) Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            Else
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(44).ToString).Length = 0 Then
                    AccessStatus = 3
                ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(44).ToString)(0)("ReadWrite") = True Then
                    AccessStatus = 1
                    blnReadOnly = False
                Else
                    AccessStatus = 2
                    blnReadOnly = True
                End If

            End If

            ' Admin users whose blnAdminLevel is False are still let through, because the admin
            ' branch above sets status 1, never 3.
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If (frmCharts.Visible = True) Then
                frmCharts.BringToFront()
            Else
                frmCharts.Show()
                frmCharts.BringToFront()
            End If
        Catch ex As Exception
            ' Failures are logged under this handler's own name, and Finally restores the default
            ' cursor on every path.
            Errors.LogError(ex.Message, "GraphsChartsToolStripMenuItem_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Opening the biometric interface turns off automatic attendance download by unchecking the
    ''' box on frmOrganisationIndex, whatever its state was.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBiometricInterface.Click

        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmOrganisationIndex.chkAutoDownloadAttendance.Checked = True Then
            frmOrganisationIndex.chkAutoDownloadAttendance.Checked = False
        End If

        ' There are three cases. A visible form is only raised. A hidden form while
        ' blnAutoDownloadAttendanceLog is True is raised and then made visible through the Visible
        ' property. Otherwise Show is called. Setting Visible to True on a Form has the same
        ' effect as Show, so both later branches end with the form on screen.
        If frmTimeTrackInterface.Visible = True Then
            frmTimeTrackInterface.BringToFront()
        ElseIf frmTimeTrackInterface.Visible = False And blnAutoDownloadAttendanceLog = True Then
            frmTimeTrackInterface.BringToFront()
            frmTimeTrackInterface.Visible = True

        Else
            frmTimeTrackInterface.Show()
            frmTimeTrackInterface.BringToFront()
            frmTimeTrackInterface.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Opens frmSendMail. Only a pending work initialisation blocks it, and no organisation check
    ''' is made.
    ''' </summary>
    Private Sub SendMailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMailToolStripMenuItem.Click

        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (frmSendMail.Visible = True) Then
            frmSendMail.BringToFront()
        Else
            frmSendMail.Show()
            frmSendMail.BringToFront()

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Clicking this status label runs the ToolStripStatusLabel2 click handler with the same sender
    ''' and arguments, so both labels act alike.
    ''' </summary>
    Private Sub ToolStripStatusLabel6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel6.Click
        ToolStripStatusLabel2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Launches Internet Explorer from a fixed install path and passes the help PDF from the
    ''' application folder as its argument. The doubled quotes wrap that path so any spaces in it
    ''' stay part of one argument. If Shell cannot start the program it throws, and the error is
    ''' logged.
    ''' </summary>
    Private Sub UserManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManualToolStripMenuItem.Click
        Try
            If frmOrganisationIndex.blnWorkInitialised = True Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE """ & Application.StartupPath & "\" & "TaxPro Enterprize Help Document.pdf""", AppWinStyle.MaximizedFocus)
        Catch ex As Exception
            Errors.LogError(ex.Message, "mnuHelp_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through the DefInstance property of frmAbout. ShowDialog blocks until the box is
    ''' closed, so the BringToFront after it runs only once the box has closed.
    ''' </summary>
    Private Sub AboutTaxProEnterPrizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTaxProEnterPrizeToolStripMenuItem.Click
        If frmAbout.DefInstance.Visible = True Then
            frmAbout.DefInstance.BringToFront()
        Else
            frmAbout.DefInstance.ShowDialog()
            frmAbout.DefInstance.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmTechnicalSupport with no gate at all.
    ''' </summary>
    Private Sub TechnicalSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalSupportToolStripMenuItem.Click
        If (frmTechnicalSupport.Visible = True) Then
            frmTechnicalSupport.BringToFront()
        Else
            frmTechnicalSupport.Show()
            frmTechnicalSupport.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm16Anew. Here both the work-initialisation check and the organisation check end
    ''' the handler.
    ''' </summary>
    Private Sub Form16AFY1011ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form16AFY1011ToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If frmForm16Anew.Visible = True Then
            frmForm16Anew.BringToFront()
        Else
            frmForm16Anew.Show()
            frmForm16Anew.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmForm5AndhraPradesh. Both checks end the handler, and the organisation branch also
    ''' resets the cursor before exiting.
    ''' </summary>
    Private Sub AndhraPradeshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AndhraPradeshToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If frmForm5AndhraPradesh.Visible = True Then
            frmForm5AndhraPradesh.BringToFront()
        Else
            frmForm5AndhraPradesh.Show()
            frmForm5AndhraPradesh.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Opens frmMahLabourWelfare with the same two stopping checks.
    ''' </summary>
    Private Sub WelfareFundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WelfareFundToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If frmMahLabourWelfare.Visible = True Then
            frmMahLabourWelfare.BringToFront()
        Else
            frmMahLabourWelfare.Show()
            frmMahLabourWelfare.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Opens frmOvertimeCalCul with the same two stopping checks.
    ''' </summary>
    Private Sub OvertimeComputationSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OvertimeComputationSheetToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If frmOvertimeCalCul.Visible = True Then
            frmOvertimeCalCul.BringToFront()
        Else
            frmOvertimeCalCul.Show()
            frmOvertimeCalCul.BringToFront()
        End If

    End Sub
    ''' <summary>
    ''' Opens frmPFAttendRegister with the same two stopping checks.
    ''' </summary>
    Private Sub PFAttendanceRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PFAttendanceRegisterToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised = True Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (intDeductorAssesseeNo = 0) Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If frmPFAttendRegister.Visible = True Then
            frmPFAttendRegister.BringToFront()
        Else
            frmPFAttendRegister.Show()
            frmPFAttendRegister.BringToFront()
        End If
    End Sub

#End Region

End Class
