' Handles the organisation index screen's picture-box toolbar, the attendance allowance button,
' the radio buttons that swap detail panels, and the login text boxes. Every picture-box handler
' first refuses to act while blnWorkInitialised is set, and several also stop on an expired demo
' licence or when no organisation is selected, before handing off to another form, an external
' program or DeleteOrganisation. Each of these handlers uses the same On Error pattern: a failure
' is logged through Errors.LogError and execution resumes at ExitHandler, which closes the shared
' sqlReaderTPForms if it is open, closes file number 4 and restores the default cursor. The four
' radio handlers put one group box at a time into a single shared slot, and the login boxes set
' blnDeductorDetailChanged.
Imports System.Data
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports PELVINOR
Imports TeamNet
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three members with explicit values 0, 1 and 2, so each member converts to exactly that
    ''' integer when stored or compared.
    ''' </summary>
    Enum RUSDA
        Show_A = 0
        Show_R = 1
        Show_U = 2
    End Enum

    ''' <summary>
    ''' Deletes the selected organisation only after every guard passes, in this order: no pending
    ''' edits, licence not expired, an organisation selected, user confirmation, no dependent
    ''' employees, deductees, purchasers or clients, and the optional deletion password.
    ''' </summary>
    Private Sub PictureBox8_Click(sender As Object, e As EventArgs) Handles PictureBox8.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default

            Exit Sub
        End If
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Trail Version Expired.Contact Contoso Infotech Co." & vbCrLf & _
                   "  Ph: (000) 5550100,0005550199 , E-mail: sales@vendor.example", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        'if organisation or company not selected.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation / Company.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If MsgBox("This will delete the Selected Organisation Details completely." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Each dependency count is filtered on intDeductorId, which is concatenated into the SQL
        ' text. A DBNull result is treated as 0, and any count above 0 blocks the deletion. For
        ' example, 3 matching EmployeeInfo rows produce a message reporting 3 employees and end
        ' the handler.
        StrSql = "Select Count(*) From [EmployeeInfo] Where DeductorID=" & intDeductorId.ToString & " "
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' A CommandTimeout of 0 lets the count wait without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar) > 0 Then
            MsgBox("You can not delete Organisation Details as you have " & sqlCmdTPForms.ExecuteScalar.ToString & " no. of Employee(s)." & vbCrLf & "First delete them.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        StrSql = "Select Count(*) From [DeducteeInfo] Where DeductorId=" & intDeductorId.ToString & ""
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar) > 0 Then
            MsgBox("You can not delete Organisation Details as you have " & sqlCmdTPForms.ExecuteScalar.ToString & " no. of Deductee(s)." & vbCrLf & "First delete them.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' This purchaser count and the client count below leave the command at its default
        ' timeout.
        StrSql = "Select Count(*) From [PurchaserInfo] Where DeductorId=" & intDeductorId.ToString & ""
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar) > 0 Then
            MsgBox("You can not delete Organisation Details as you have " & sqlCmdTPForms.ExecuteScalar.ToString & " no. of Purchaser(s)." & vbCrLf & "First delete them.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        StrSql = "Select Count(*) From [Other Client Details] Where DeductorID=" & intDeductorId.ToString & ""
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar) > 0 Then
            MsgBox("You can not delete Organisation Details as you have " & sqlCmdTPForms.ExecuteScalar.ToString & " no. of Client(s)." & vbCrLf & "First delete them.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' When DeleteSecurity is on, the password dialog reports its outcome through
        ' ExitWithoutDeletion, and True stops the delete.
        If DeleteSecurity Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion = True Then
                MsgBox("Invalid Password.", MsgBoxStyle.Exclamation)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' This line is reached only when all four counts are zero and any password check has
        ' passed. Control then falls through into ExitHandler.
        DeleteOrganisation()
' Both normal completion and the Resume after an error arrive here, so this cleanup runs on both
' paths.
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        ' The second argument tags the log entry with the handler that failed.
        Errors.LogError(Err.Description, "frmAI - PictureBox8_Click", True)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Opens the calendar without a dialog. If the default instance is already visible, it is only
    ''' brought forward, so at most one calendar window is shown.
    ''' </summary>
    Private Sub PictureBox10_Click(sender As Object, e As EventArgs) Handles PictureBox10.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'call Calendar
        If frmCalendar.Visible Then
            frmCalendar.BringToFront()
        Else
            frmCalendar.Show()
            frmCalendar.BringToFront()
        End If

ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - fpToolBar_ClickEvent", True)
        Resume ExitHandler
    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Style 1 opens the calculator normally with focus, and False means the handler does not
        ' wait for it to exit.
        Call Shell("C:\WINDOWS\system32\calc.exe", 1, False)
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox12_Click", True)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Launches a calculator program from the application folder, passing it arguments on its
    ''' command line.
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Trail Version Expired.Contact Contoso Infotech Co." & vbCrLf & _
                   "  Ph: (000) 5550100 , E-mail: sales@vendor.example", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The arguments are the financial year combo's text, the word ENTERPRIZE and a licence
        ' flag. LIC_VER and LIC_MULTICO_VER both send LIC_VERSION, and every other licence type
        ' that reaches this line sends Demo. Arguments are separated by spaces only.
        Shell(Application.StartupPath & "\" & "GalreRen Calc.exe " & Me.cboFinancialYear.Text & " " & "ENTERPRIZE " & IIf(LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.LIC_VER, "LIC_VERSION", "Demo"), 1, False)
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox14_Click", True)
        Resume ExitHandler
    End Sub

    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'call About form
        If frmAbout.Visible Then
            frmAbout.BringToFront()
        Else
            ' The About form opens as a modal dialog, so BringToFront runs only after the dialog
            ' has closed.
            frmAbout.DefInstance.ShowDialog()
            frmAbout.BringToFront()
        End If
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox18_Click", True)
        Resume ExitHandler

    End Sub

    Private Sub PictureBox20_Click(sender As Object, e As EventArgs) Handles PictureBox20.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' When blnUpdateTPEnterPrize is set, the browser starts maximized with focus (style 3) to
        ' fetch the update. Otherwise the user is told that no update is available.
        If blnUpdateTPEnterPrize Then
            Call Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE www.vendor.example\updates\galreren%20enterprize%20update.exe", 3)
        Else
            MsgBox("Update is not available.", MsgBoxStyle.Information)
        End If
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox20_Click", True)
        Resume ExitHandler

    End Sub

    Private Sub PictureBox32_Click(sender As Object, e As EventArgs) Handles PictureBox32.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Trail Version Expired.Contact Contoso Infotech Co." & vbCrLf & _
                   "  Ph: (000) 5550100,  E-mail: sales@vendor.example", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Delegates to the main form's import menu handler and passes along the same sender and
        ' event arguments.
        frmTaxProMainForm.ImportMasterDataFromExcelSheetToolStripMenuItem1_Click(sender, e)

ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox32_Click", True)
        Resume ExitHandler

    End Sub

    Private Sub PictureBox24_Click(sender As Object, e As EventArgs) Handles PictureBox24.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Answering No leaves the application running. Yes commits the user to shutting it down.
        If MsgBox("You need to close GalreRen EnterPrize before starting Backup." & _
                   "Click Yes to close application " & vbCrLf & _
                  "No to run  backup at later time.", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The shared connection is closed before the backup tool starts. End then terminates the
        ' process at once, without raising form closing events, so the ExitHandler block below is
        ' reached only through an error.
        cnTpForms.Close()
        Call Process.Start(Application.StartupPath & "\EnterPrize Databse Patches.exe", "BackUp")
        End
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox24_Click", True)
        Resume ExitHandler

    End Sub

    Private Sub PictureBox28_Click(sender As Object, e As EventArgs) Handles PictureBox28.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Trail Version Expired.Contact Contoso Infotech Co." & vbCrLf & _
                   "  Ph: (000) 5550100, E-mail: sales@vendor.example", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'if organisation or company not selected.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Company / Organisation.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The TDS details screen opens only when an organisation is selected, and the main form's
        ' menu handler does the work.
        frmTaxProMainForm.DefineTDSDetailsToolStripMenuItem1_Click(sender, e)
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox28_Click", True)
        Resume ExitHandler
    End Sub

    Private Sub PictureBox29_Click(sender As Object, e As EventArgs) Handles PictureBox29.Click
        On Error GoTo ErrHandler
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Trail Version Expired.Contact Contoso Infotech Co." & vbCrLf & _
                   "  Ph: (000) 5550100, E-mail: sales@vendor.example", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Opens user management through the main form's menu handler, with the same pending-edit
        ' and licence guards as the other toolbar items.
        frmTaxProMainForm.UserManagementToolStripMenuItem_Click(sender, e)
ExitHandler:
        If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        FileClose(4)
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmAI - PictureBox29_Click", True)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Attendance Allowance started
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAttendanceAllowance_Click(sender As System.Object, e As System.EventArgs) Handles btnAttendanceAllowanceSlab.Click
        ' An expired demo licence makes this handler exit silently, with no message.
        On Error GoTo ErrHandler
        If LicenseType = License_Type.DEMO_EXPIRED Then

            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation / Company.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If blnWorkInitialised Then
            MsgBox("Please Update the Details first.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The wait cursor stays on until ExitHandler resets it, on every exit path after this
        ' point.
        Me.Cursor = Cursors.WaitCursor

        'if work needs to be initialised.
        If blnWorkInitialised Then
            MsgBox("Please update the details.", MsgBoxStyle.Information)
            GoTo ExitHandler
        End If

        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            GoTo ExitHandler
        End If

            'checking the user level according to the admin level
            If UCase(strAccessUserLevel) = "ADMIN" Then
                AccessStatus = 1
            Else
                If UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(29).ToString & "").Length = 0 Then
                    AccessStatus = 3
                Else
                    If UserPermissions.Tables(0).Select("Securables=" & Convert.ToInt64(29).ToString & "")(0)("ReadWrite") = True Then
                        AccessStatus = 1
                        blnReadOnly = False
                    Else
                        AccessStatus = 2
                        blnReadOnly = True
                    End If
                End If
             End If
            ' Only AccessStatus 3 is refused, and only when blnAdminLevel is False.
            If blnAdminLevel = False And AccessStatus = 3 Then
                MsgBox("You are noy authorised user. Contact your administrator.", MsgBoxStyle.Information)
                GoTo ExitHandler
            End If


        ' If the slab form is already open, it is brought forward instead of shown a second time.
        If Not frmAttendanceAllowanceSlab.Visible Then
            frmAttendanceAllowanceSlab.Show()
            frmAttendanceAllowanceSlab.BringToFront()
        Else
            frmAttendanceAllowanceSlab.BringToFront()
            GoTo ExitHandler
        End If
ExitHandler:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        Errors.LogError(Err.Description, "frmOrganizationIndex - btnAttendanceAllowance_Click", True)
        Resume ExitHandler
    End Sub
    'Attendance Allowance finished

    Private Sub radCorpOfficeAndBranchDetails_CheckedChanged(sender As Object, e As EventArgs) Handles radCorpOfficeAndBranchDetails.CheckedChanged
        ' This handler does not test Checked, so it runs the same way when its radio is checked
        ' and when it is unchecked. The box it shows is whichever handler ran last.
        grpWorkingLocation.Visible = False
        grpBank.Visible = False
        grpLoginDetails.Visible = False
        grpCorporateOfficeAndBranchDetails.Visible = True
        grpCorporateOfficeAndBranchDetails.BringToFront()

        ' All four radio handlers use the same bounds, left 0, top 280, 682 by 172, so the group
        ' boxes share one slot and only the visible one is seen.
        grpCorporateOfficeAndBranchDetails.Left = 0
        grpCorporateOfficeAndBranchDetails.Top = 280
        grpCorporateOfficeAndBranchDetails.Width = 682
        grpCorporateOfficeAndBranchDetails.Height = 172
    End Sub

    ''' <summary>
    ''' Shows the bank details box in the shared slot and hides the other three boxes.
    ''' </summary>
    Private Sub radBankDetails_CheckedChanged(sender As Object, e As EventArgs) Handles radBankDetails.CheckedChanged
        grpWorkingLocation.Visible = False
        grpLoginDetails.Visible = False
        grpCorporateOfficeAndBranchDetails.Visible = False
        grpBank.Visible = True
        grpBank.BringToFront()

        grpBank.Left = 0
        grpBank.Top = 280
        grpBank.Width = 682
        grpBank.Height = 172
    End Sub

    ''' <summary>
    ''' Shows the working location box in the shared slot and hides the other three boxes.
    ''' </summary>
    Private Sub radWorkingLocation_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radWorkingLocation.CheckedChanged
        grpBank.Visible = False
        grpLoginDetails.Visible = False
        grpCorporateOfficeAndBranchDetails.Visible = False
        grpWorkingLocation.Visible = True
        grpWorkingLocation.BringToFront()

        grpWorkingLocation.Left = 0
        grpWorkingLocation.Top = 280
        grpWorkingLocation.Width = 682
        grpWorkingLocation.Height = 172
    End Sub

    ''' <summary>
    ''' Shows the login details box in the shared slot and hides the other three boxes.
    ''' </summary>
    Private Sub radLoginDetails_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radLoginDetails.CheckedChanged
        grpWorkingLocation.Visible = False
        grpBank.Visible = False
        grpCorporateOfficeAndBranchDetails.Visible = False
        grpLoginDetails.Visible = True
        grpLoginDetails.BringToFront()

        grpLoginDetails.Left = 0
        grpLoginDetails.Top = 280
        grpLoginDetails.Width = 682
        grpLoginDetails.Height = 172
    End Sub

    Private Sub txtESICLogin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtESICLogin.TextChanged
        ' TextChanged also fires when the text is set in code, such as while loading a record, so
        ' loading values marks the details as changed too.
        blnDeductorDetailChanged = True
    End Sub

    Private Sub txtESICPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtESICPassword.TextChanged
        blnDeductorDetailChanged = True
    End Sub

    Private Sub txtPFLogin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPFLogin.TextChanged
        blnDeductorDetailChanged = True
    End Sub

    Private Sub txtPFPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPFPassword.TextChanged
        blnDeductorDetailChanged = True
    End Sub

    Private Sub lnkEPFQuickLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkEPFQuickLink.LinkClicked
        ' The links form is shown without a dialog and brought forward whether or not it was
        ' already open.
        frmCommonlinks.Show()
        frmCommonlinks.BringToFront()
    End Sub

End Class
