Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

#Region " Menu Tab Item Click"

    ''' <summary>
    ''' The gates every organisation screen of the menu makes, in their order: pending setup, a
    ''' selected organisation, then the user's right to the securable (1 full, 2 read only, 3 none).
    ''' </summary>
    Private Function MenuPermitted(ByVal intSecurable As Integer) As Boolean
        Try
            Return MenuAccess(intSecurable)
        Catch ex As Exception
            Errors.LogError(ex.Message, "MenuPermitted", True)
            Return False
        End Try
    End Function

    Private Function MenuAccess(ByVal intSecurable As Integer) As Boolean
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Return False
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Return False
        End If
        If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = UserAccessStatus.FullAccess
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(intSecurable).ToString).Length = 0 Then
            AccessStatus = UserAccessStatus.NotAuthorised
        ElseIf frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(intSecurable).ToString)(0)("ReadWrite") = True Then
            AccessStatus = UserAccessStatus.FullAccess
            blnReadOnly = False
        Else
            AccessStatus = UserAccessStatus.ReadOnly
            blnReadOnly = True
        End If
        If blnAdminLevel = False And AccessStatus = UserAccessStatus.NotAuthorised Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function

    Private Sub ShowMenuForm(ByVal frmChild As Form)
        If frmChild.Visible Then
            frmChild.BringToFront()
        Else
            frmChild.Show()
            frmChild.BringToFront()
        End If
    End Sub

    Public Sub OrganisationSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrganisationSettingsToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.OrganisationSettings) Then ShowMenuForm(frmDeductorOptions)
    End Sub

    Public Sub PTRegDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTRegDetailsToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.OrgPTRegDetails) Then ShowMenuForm(frmDeductorPTRegForm)
    End Sub

    Public Sub PFToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PFToolStripMenuItem1.Click
        If MenuPermitted(TPESecurables.OrgPFESICReg) Then ShowMenuForm(frmDeductorPFESICDetails)
    End Sub

    Public Sub TDSAuthorityDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDSAuthorityDetailsToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.TDSAuthority) Then ShowMenuForm(frmTDSAuthorityDetails)
    End Sub

    Public Sub SalaryStructToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalaryStructToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.SalaryStructure) Then ShowMenuForm(frmDeductorSalaryStructure)
    End Sub

    ''' <summary>
    ''' Reports: the changes made to the organisation's salary heads, as the salary structure records them.
    ''' </summary>
    Private Sub TransactionLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransactionLogToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.SalaryStructure) Then ShowMenuForm(frmSalaryStructureTransactionLog)
    End Sub

    Public Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        If MenuPermitted(TPESecurables.PayScale) Then ShowMenuForm(frmEmployeepayStructure)
    End Sub

    Private Sub DefineTDSDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefineTDSDetailsToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.TDSDetails) Then ShowMenuForm(frmTDSEntryForPayrollOnly)
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        If MenuPermitted(TPESecurables.ManualAttedanceRegister) Then ShowMenuForm(frmManualAttendanceRegister)
    End Sub

    Public Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        If MenuPermitted(TPESecurables.SalaryTDSComputation) Then ShowMenuForm(frmPrepareChallan)
    End Sub

    Private Sub TDSReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDSReportsToolStripMenuItem.Click
        If MenuPermitted(TPESecurables.TDS_Reports) Then ShowMenuForm(frmTDSReport)
    End Sub

    ''' <summary>
    ''' Arrears are entered and worked out per employee on the monthly payment details (its arrears
    ''' column and panel).
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        mnuMonthlyPaymentDetails_Click(sender, e)
    End Sub

    Private Sub EmployersRegistrationFormToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployersRegistrationFormToolStripMenuItem1.Click
        If MenuPermitted(TPESecurables.OrgPFESICReg) Then ShowMenuForm(frmESICEmployerRegistration)
    End Sub

    ''' <summary>
    ''' Home: the organisation list, like Organisation Details.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        frmOrganisationIndex.BringToFront()
    End Sub

    ''' <summary>
    ''' Log off: every open screen closes, the sign-in asks again (cancel ends the program), and the
    ''' organisation list opens afresh with the new user's permissions.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        For Each frmChild As Form In Me.MdiChildren
            frmChild.Close()
        Next
        If Me.MdiChildren.Length > 0 Then Exit Sub
        blnLogout = True
        intDeductorId = 0
        intDeductorAssesseeNo = 0
        ' A fresh sign-in window, so that closing it without signing in ends the program.
        frmLogin.DefInstance.Dispose()
        frmLogin.DefInstance.ShowDialog()
        blnLogout = False
        sllblUserName.Text = "Logged In : " & strLoginUserName
        lblLoginTime.Text = "Login Time : " & Date.Now.ToString
        blnAdminLevel = (UCase(strLoginUserName) = "ADMIN")
        frmOrganisationIndex.Show()
    End Sub

    Private Sub TurnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurnOffToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The status-bar Start label opens the menu above itself.
    ''' </summary>
    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel2.Click
        ContextMenuStrip2.Show(StatusStrip1, New Point(ToolStripStatusLabel2.Bounds.Left, 0), ToolStripDropDownDirection.AboveRight)
    End Sub

    Private Sub lnl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnl1.Click
        MsgBox(lnl1.Tag, MsgBoxStyle.Information)
    End Sub

    Private Sub lnl2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnl2.Click
        Try
            Process.Start("http://" & lnl2.Tag)
        Catch ex As Exception
            Errors.LogError(ex.Message, "lnl2_Click", True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' F2 opens the menu, as the Start label does; F12 shows About, as on the organisation list.
    ''' </summary>
    Private Sub frmTaxProMainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ToolStripStatusLabel2_Click(sender, e)
                e.Handled = True
            Case Keys.F12
                AboutTaxProEnterPrizeToolStripMenuItem_Click(sender, e)
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Shows the notice and marks the update the online check left in these fields; nothing is
    ''' fetched or installed here. The update itself is only offered through the organisation
    ''' list's update button.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If strOnlineVersion <> "" And strOnlineVersion <> Application.ProductVersion Then blnUpdateTPEnterPrize = True
        If blnDisplayMassage And Trim(strMassageToDisplay) <> "" Then
            blnDisplayMassage = False
            MsgBox(strMassageToDisplay, MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' The child screens close first and may keep the program open (unsaved changes). Only when
    ''' all of them closed does the timer stop and the database connection close.
    ''' </summary>
    Private Sub frmTaxProMainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.Cancel Then Exit Sub
        Timer1.Stop()
        If Not cnTpForms Is Nothing Then
            If cnTpForms.State <> ConnectionState.Closed Then cnTpForms.Close()
        End If
    End Sub

End Class
