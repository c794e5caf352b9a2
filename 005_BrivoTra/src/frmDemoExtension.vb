Imports System.Reflection
Imports System.IO
Public Class frmDemoExtension
    Private Sub btnExtend_Click(sender As Object, e As EventArgs) Handles btnExtend.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim strFileContent As String
            Dim strInstallDate As String
            Dim strCode As String
            Dim intCtr As Integer
            Dim strKeyValue As String
            Dim strScriptContents As String
            Dim strvalues As Object

            If blnExtendDemo Then
                If DemoExtendedPreviously Then
                    MsgBox("Demo can be extended only once." & vbCrLf & "Earlier you have extended the Demo on " & frmTaxProMainForm.InstallationDate.ToString & ".", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                If Trim(txtDemoFile.Text) = "" Then
                    MsgBox("Please browse the Demo extension File.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                If UCase(Path.GetFileName(txtDemoFile.Text)) <> "DEMO.TPL" Then
                    MsgBox("Not a valid Demo extension file.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                If My.Computer.FileSystem.FileExists(txtDemoFile.Text) = False Then
                    MsgBox("Specified Demo Extenion File is not present on " + Path.GetPathRoot(txtDemoFile.Text), MsgBoxStyle.Information)
                    Exit Sub
                End If

                strFileContent = File.ReadAllText(txtDemoFile.Text)
                If Trim(strFileContent) <> "" Then
                    strInstallDate = DecryptString(Split(strFileContent, "* ")(0))
                    If IsDate(strInstallDate) = False Then
                        MsgBox("Invalid Date of Demo Extension in File.", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    'Make Trial Version Details Table blank
                    StrSql = "Delete From [EnterPrize Trial Version Details] "
                    StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Trial Version Details] (InstallationDate,TrialDays,TrialFlag,DemoExtensionFlag) " _
                    & " Values (@InstallationDate,0,0,@DemoExtensionFlag)"

                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@InstallationDate", EncryptString(strInstallDate))
                    sqlCmdTPForms.Parameters.AddWithValue("@DemoExtensionFlag", EncryptString("1"))
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()

                    strCode = Format(DateValue(strInstallDate), "ddMMyyyy")
                    For intCtr = 1 To Len(strCode)
                        strKeyValue = strKeyValue & Chr(Asc(Mid(strCode, intCtr, 1)) + 25)
                    Next intCtr
                    SetKeyValue("System\CurrentControlSet\Control\TimeZoneInformation", "DaylightDateType906", strKeyValue)

                    TrialVersionExpired = False
                    DemoExtendedPreviously = True

                    MsgBox("Demo Extended Successfully.", MsgBoxStyle.Information)

                    My.Computer.FileSystem.DeleteFile(txtDemoFile.Text)
                    Me.Close()
                End If


            ElseIf blnImportLicenseFile Then
                If Trim(txtDemoFile.Text) = "" Then
                    MsgBox("Please browse the License File.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If UCase(Path.GetFileName(txtDemoFile.Text)) <> UCase("EnterPrizeLicense.tpl") Then
                    MsgBox("Not a Valid License File.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If My.Computer.FileSystem.FileExists(txtDemoFile.Text) = False Then
                    MsgBox("License File not present on " + Path.GetDirectoryName(txtDemoFile.Text), MsgBoxStyle.Information)
                    Exit Sub
                End If
                strFileContent = File.ReadAllText(txtDemoFile.Text)
                If Trim(strFileContent) <> "" Then
                    strvalues = Split(strFileContent, vbCr & vbLf)
                    If strvalues.length <> 11 Then
                        MsgBox("Not a proper License File.", MsgBoxStyle.Information)
                        Exit Sub
                    ElseIf Trim(strvalues(0)) <> "" And Trim(strvalues(1)) <> "" Then
                        StrSql = "Delete From [LicenseDetails] Where TPCRN=@TPCRN And Location=@Location "
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@TPCRN", strvalues(0))
                        sqlCmdTPForms.Parameters.AddWithValue("@Location", strvalues(1))
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                        StrSql = "Insert Into [LicenseDetails] (TPCRN,Location,SiteKey,SurrenderDate,ActivationCycleNo,ProductName,PCName,UnlimitedClientFlag,EmployeeStrength,VisibleModules,RenewalDue) Values " _
                        & " (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)"

                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        For intCtr = 0 To 10
                            sqlCmdTPForms.Parameters.AddWithValue("@p" & intCtr, strvalues(intCtr))
                        Next intCtr
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()

                        MsgBox("License File Imported Successfully." & vbCrLf & "Close & reopen the application.", MsgBoxStyle.Information)
                        Me.Close()
                    End If
                Else
                    MsgBox("Can not import blank License File.", MsgBoxStyle.Information)
                End If
            Else
                If Trim(txtDemoFile.Text) = "" Then
                    MsgBox("Please browse the File.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If My.Computer.FileSystem.FileExists(txtDemoFile.Text) = False Then
                    MsgBox("License File not present on " + Path.GetDirectoryName(txtDemoFile.Text), MsgBoxStyle.Information)
                    Exit Sub
                End If

                Dim objStreamReader As StreamReader
                objStreamReader = File.OpenText(txtDemoFile.Text)
                Try
                    strScriptContents += vbCrLf + objStreamReader.ReadToEnd() + ""
                Finally
                    objStreamReader.Close()
                End Try
                strScriptContents = Replace(strScriptContents, vbCrLf & "GO", ";", 1, -1, CompareMethod.Text)

                sqlCmdTPForms = New SqlClient.SqlCommand(strScriptContents, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

                Me.Close()
            End If
        Catch Ex As Exception
            LogError(Ex.Message, "btnExtend_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmDemoExtension_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Text = Assembly.GetExecutingAssembly().GetName().Name
        If blnExtendDemo Then
            lblHeder.Text = "Get Demo Extension File"
            btnExtend.Text = "&Extend Demo"
            Me.Text = Me.Text + " - Extend Demo"

        ElseIf blnImportLicenseFile Then
            lblHeder.Text = "Get License File"
            btnExtend.Text = "&Import"
            Me.Text = Me.Text + " - Import License File"
        Else
            lblHeder.Text = "Get File"
            btnExtend.Text = "&OK"
            Me.Text = Me.Text + " - Run"
        End If
    End Sub

    Private Sub frmDemoExtension_Load(sender As Object, e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch

            btnBrowse.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnExtend.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnExit.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            btnBrowse.BackgroundImageLayout = ImageLayout.Stretch
            btnExtend.BackgroundImageLayout = ImageLayout.Stretch
            btnExit.BackgroundImageLayout = ImageLayout.Stretch
        End If

        Text = Assembly.GetExecutingAssembly().GetName().Name

        txtDemoFile.Enabled = False
        txtDemoFile.BackColor = Color.White

        If blnExtendDemo Then
            lblHeder.Text = "Get Demo Extension File"
            btnExtend.Text = "&Extend Demo"
            Me.Text = Me.Text + " - Extend Demo"

        ElseIf blnImportLicenseFile Then
            lblHeder.Text = "Get License File"
            btnExtend.Text = "&Import"
            Me.Text = Me.Text + " - Import License File"
        Else
            lblHeder.Text = "Get File"
            btnExtend.Text = "&OK"
            Me.Text = Me.Text + " - Run"
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        txtDemoFile.Text = ""
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "All Files (*.tpl)|*.txt|All Files (*.*)|*.*"
        If OpenFileDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtDemoFile.Text = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub btnBrowse_MouseHover(sender As Object, e As EventArgs) Handles btnBrowse.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnBrowse)
        End If
    End Sub

    Private Sub btnBrowse_MouseLeave(sender As Object, e As EventArgs) Handles btnBrowse.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnBrowse)
        End If
    End Sub

    Private Sub btnExtend_MouseHover(sender As Object, e As EventArgs) Handles btnExtend.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnExtend)
        End If
    End Sub

    Private Sub btnExtend_MouseLeave(sender As Object, e As EventArgs) Handles btnExtend.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnExtend)
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnExit_MouseHover(sender As Object, e As EventArgs) Handles btnExit.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnExit)
        End If
    End Sub

    Private Sub btnExit_MouseLeave(sender As Object, e As EventArgs) Handles btnExit.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnExit)
        End If
    End Sub
End Class
