' Manages the application's license registration in a dialog. On load it decides whether this
' machine is the license server or a client, fills in the site key, and copies the shared license
' globals into the fields. Online activation, surrender and import of a JSON license file each
' update those globals, the RegistrationDetails table on cnTpForms and the module flags taken from
' VisibleModules. Closing the form re-checks trial status for any license type other than free,
' multi-company or full, and may set the type to demo expired.
Imports System.IO
Public Class frmRegistrationNew

    ''' <summary>
    ''' Backing store for DefInstance; m_InitializingDefInstance is True only while the constructor
    ''' runs inside the getter.
    ''' </summary>
    Private Shared m_FormDefInstance As frmRegistrationNew
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Builds a new form when none exists or the last one was disposed, so reading DefInstance
    ''' after the form was closed gives a usable window instead of a disposed one.
    ''' </summary>
    Public Shared Property DefInstance() As frmRegistrationNew
        Get
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmRegistrationNew
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal value As frmRegistrationNew)
            m_FormDefInstance = value
        End Set
    End Property

    Private Sub frmRegistrationNew_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The comparison ignores case, so "SERVER1" and "server1" count as the server. Each branch
        ' only ever sets its flag to True and never clears the other one.
        If LCase(LicenseMachineName) <> LCase(Environment.MachineName) Then
            '' This is Client PC - need to take license machine name details
            blnClientVer = True
        Else
            blnServerVer = True
        End If
        txtServerPCName.Text = LicenseMachineName
        txtLicenseComputer.Text = Environment.MachineName
        ' If the server-bound site key cannot be read, the error is swallowed and txtSiteKey keeps
        ' its designer value, so the form still opens.
        Try
            txtSiteKey.Text = PrideTor.LicenseKey.GetServerBoundSiteKey()
        Catch ex As Exception

        End Try
        ShowLicenseStatus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnActivateLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnActivateLicense.Click
        Dim LicClass As New LicenseTool
        ' Sends the typed credentials and both machine names. The outcome is not returned here; it
        ' is read back from the shared license globals by ShowLicenseStatus.
        LicClass.CheckOnlineLicense(txtRegisteredUserID.Text, txtPassword.Text, txtSiteKey.Text, txtLocation.Text, txtServerPCName.Text, txtLicenseComputer.Text, True, False)
        ShowLicenseStatus()
        ' Closes only for a full license whose first four characters of LicenseFY, read by Val,
        ' are not lower than those of the current FY. An older year keeps the form open so the
        ' user can import or activate again.
        If LicenseType = License_Type.LIC_VER AndAlso Val(LicenseFY.Substring(0, 4)) >= Val(GetCurrentFY().Substring(0, 4)) Then Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the shared license globals in the controls. A "Demo" location is blanked in the global
    ''' itself, not only on screen. LIC_VER shows Active, DEMO_ACTIVE shows Demo, and every other
    ''' type, including LIC_FREE, shows Expired.
    ''' </summary>
    Private Sub ShowLicenseStatus()
        If LicenseLocation = "Demo" Then LicenseLocation = ""
        txtRegisteredUserID.Text = LicenseUserId
        txtPassword.Text = LicensePWD
        txtRegisteredSiteKey.Text = LicenseSiteKey
        txtTPCRN.Text = LicenseTPCRN
        txtLicenseLocation.Text = LicenseLocation
        txtLocation.Text = LicenseLocation
        If LicenseType = License_Type.LIC_VER Then
            txtLicenseStatus.Text = "Active"
        ElseIf LicenseType = License_Type.DEMO_ACTIVE Then
            txtLicenseStatus.Text = "Demo"
        Else
            txtLicenseStatus.Text = "Expired"
        End If
        If IsLicenseBlocked Then chkIsLicenseBlocked.Checked = True Else chkIsLicenseBlocked.Checked = False
        If IsLicenseMultiuser Then chkMultiuser.Checked = True Else chkMultiuser.Checked = False
        ' VisibleModules is positional: the letters I, T, P, A, S, S at indexes 0 to 5 turn on
        ' income tax, TDS corporate, payroll, attendance, salary TDS and service tax. For example,
        ' "I-P---" turns on only the first and third. The string needs at least six characters
        ' because each Substring reads a fixed index. Flags are only set, never reset.
        If VisibleModules <> "" Then
            If VisibleModules.Substring(0, 1) = "I" Then blnIncomeTaxModule = True
            If VisibleModules.Substring(1, 1) = "T" Then blnTDSCorporateModule = True
            If VisibleModules.Substring(2, 1) = "P" Then blnPayRollModule = True
            If VisibleModules.Substring(3, 1) = "A" Then blnAttendanceModule = True
            If VisibleModules.Substring(4, 1) = "S" Then blnSalaryTDSModule = True
            If VisibleModules.Substring(5, 1) = "S" Then blnServiceTaxModule = True
        End If
    End Sub
    Private Sub btnSurrenderLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSurrenderLicense.Click
        Cursor = Cursors.WaitCursor
        Try
            ' InputBox returns an empty string on Cancel, so Cancel and a blank entry both end at
            ' the first check.
            Dim PwdTxt = InputBox("Enter User Password for Security:", "Enter Password")
            If String.IsNullOrEmpty(PwdTxt) Then
                MsgBox("Please enter valid password")
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' The entry must equal txtPassword, which ShowLicenseStatus filled from LicensePWD.
            If PwdTxt <> txtPassword.Text Then
                MsgBox("Invalid Password. Password not match.")
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Surrenders on the server first. The local row is deleted only when the API reports
            ' success, so a failed call leaves the local registration in place.
            Dim ResonseDetails As PrideTor.TxnResp = PrideTor.RegistrationApi.SurrenderLicense(txtRegisteredUserID.Text, PwdTxt, ApiProductName, txtRegisteredSiteKey.Text, txtLicenseLocation.Text)
            If ResonseDetails.isSuccess Then
                ' Keyed on the same three columns that the import uses to find an existing row.
                StrSql = "Delete From [RegistrationDetails] Where UserID=@UserID And Location =@Location And SiteKey =@SiteKey"
                Dim cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
                cmd.Parameters.AddWithValue("@UserID", txtRegisteredUserID.Text)
                cmd.Parameters.AddWithValue("@Location", txtLicenseLocation.Text)
                cmd.Parameters.AddWithValue("@SiteKey", txtRegisteredSiteKey.Text)
                cmd.ExecuteNonQuery()
                MsgBox("License Surrendered Successfully")
                ' Also removes LicenseProducts rows whose stored name starts with the encrypted
                ' form of the given product name. Any error is ignored, because the success
                ' message has already been shown.
                Try
                    StrSql = "Delete From LicenseProducts where ProductName Like '" & EncryptString("TaxPro Digital Signer") & "%'"
                    cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            Else
                ' On failure, shows the API's error code and outcome text, and no local data
                ' changes.
                MsgBox(ResonseDetails.ErrorCode + " - " + ResonseDetails.txnOutCome)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnResetPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetPassword.Click
        ' Builds the reset page address by removing every "/api" from the API base URL.
        ' Process.Start then opens it with the system's default handler.
        Process.Start(PrideTor.RegistrationApi.ApiBaseUrl.Replace("/api", "") + "/CRM/CrmResetPassword?UserID=" + txtRegisteredUserID.Text)
    End Sub

    Private Sub btnImportLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportLicense.Click
        Try
            Dim strComputerName As String
            Cursor = Cursors.WaitCursor
            ' On a client, the server name comes from the ServerPCName registry value; otherwise
            ' it comes from TPFormMain.strComputerName.
            If blnClientVer = True Then
                'if License verification from Client side
                'Read from registry
                strComputerName = GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ServerPCName").ToString
            ElseIf strComputerName = "" Or strComputerName = " " Then
                strComputerName = TPFormMain.strComputerName
            End If
            ' Existing rows are loaded before the file dialog opens and are used later to choose
            ' between update and insert.
            StrSql = "Select * from RegistrationDetails"
            Dim Da As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            Dim Dt As New DataTable
            Da.Fill(Dt)

            Dim ofd As New OpenFileDialog
            ofd.Filter = "All Files (*.json)|*.json"
            ' Cancel exits before any global, control or table is changed.
            If ofd.ShowDialog() = DialogResult.Cancel Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            Dim RegDetails As New PrideTor.RegistrationDetails
            RegDetails = Newtonsoft.Json.JsonConvert.DeserializeObject(Of PrideTor.RegistrationDetails)(System.IO.File.ReadAllText(ofd.FileName))
            ' A file with no EncLicDetail does nothing and shows no message.
            If Not IsNothing(RegDetails) And Not String.IsNullOrEmpty(RegDetails.EncLicDetail) Then
                Dim TPServerSiteKey As String = PrideTor.LicenseKey.GetServerBoundSiteKey()
                Dim LicenseDetails As PrideTor.LicenseDetailsV2
                ' Skips the first three characters of EncLicDetail, then decrypts the Base64 rest
                ' with this server's bound site key. A license file is therefore tied to the
                ' server whose key produced it.
                LicenseDetails = Newtonsoft.Json.JsonConvert.DeserializeObject(Of PrideTor.LicenseDetailsV2)(PrideTor.TPCrypto.AesDecryptBase64ToUTF8(RegDetails.EncLicDetail.Substring(3), TPServerSiteKey))
                ' A product name (PN) that differs from ApiProductName gives the invalid-file
                ' message, and nothing is stored.
                If Not IsNothing(LicenseDetails) And ApiProductName = LicenseDetails.PN Then
                    txtRegisteredUserID.Text = RegDetails.UserId
                    LicenseUserId = RegDetails.UserId
                    txtRegisteredSiteKey.Text = TPServerSiteKey
                    txtTPCRN.Text = LicenseTPCRN
                    LicenseSiteKey = txtRegisteredSiteKey.Text

                    txtLicenseProductName.Text = LicenseDetails.PN
                    txtLicenseFY.Text = LicenseDetails.Ver
                    LicenseFY = LicenseDetails.Ver

                    txtLicenseLocation.Text = LicenseDetails.LO
                    LicenseLocation = LicenseDetails.LO

                    LicenseValidUpto = LicenseDetails.Exp
                    ' FE is itself a JSON string nested inside the decrypted payload; the module
                    ' string and employee strength are updated only when it parses.
                    If Not String.IsNullOrEmpty(LicenseDetails.FE) Then
                        Features = Newtonsoft.Json.JsonConvert.DeserializeObject(Of PrideTor.EnterPrizeLicenseFeatures)(LicenseDetails.FE)
                        If Not IsNothing(Features) Then
                            VisibleModules = Features.LicenseModules
                            strEmployeeStrength = Features.EmployeeStrength
                        End If
                    End If
                    If LicenseDetails.IsLicenseBlocked = True Then
                        chkIsLicenseBlocked.Checked = True
                        IsLicenseBlocked = True
                    Else
                        chkIsLicenseBlocked.Checked = False
                        IsLicenseBlocked = False
                    End If
                    If LicenseDetails.IsMultiuser = True Then chkMultiuser.Checked = True Else chkMultiuser.Checked = False

                    ' Status becomes Active and the type LIC_VER even when IsLicenseBlocked is
                    ' set; blocking is kept only in its own flag.
                    txtLicenseStatus.Text = "Active"
                    If ApiProductName = LicenseDetails.PN Then LicenseType = License_Type.LIC_VER

                    txtServerPCName.Text = strComputerName
                    txtLicenseComputer.Text = LicenseMachineName
                    ' The fallback to LicenseMachineName happens after the text box is filled, so
                    ' the box can show blank while the table receives the fallback name.
                    If String.IsNullOrEmpty(strComputerName) Then strComputerName = LicenseMachineName
                    LicenseSiteKeyComputerName = Environment.MachineName

                    txtSiteKey.Text = TPServerSiteKey
                    txtLocation.Text = LicenseDetails.LO
                    ' Matches on UserID, Location and SiteKey in the cached table. A match updates
                    ' that row; otherwise a new row is inserted with an empty Password.
                    If Dt.Select("UserID ='" & txtRegisteredUserID.Text & "' And Location='" & LicenseLocation & "' And SiteKey='" & LicenseSiteKey & "'").Length > 0 Then
                        StrSql = "Update [RegistrationDetails] Set LicenseComputerName =@LicenseComputerName, SiteKeyComputerName=@SiteKeyComputerName, LicenseKey=@LicenseKey, BlockLicense=@BlockLicense, IsMultiuser =@IsMultiuser Where UserID =@UserID And Location=@Location And SiteKey=@SiteKey"
                    Else
                        StrSql = "Insert into [RegistrationDetails]([UserID],[Location],[Password],LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values (@UserID,@Location,'',@LicenseComputerName,@SiteKeyComputerName,@TPCRN,@SiteKey,@LicenseKey,@BlockLicense,@IsMultiuser)"
                    End If
                    Dim cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
                    cmd.Parameters.AddWithValue("@UserID", txtRegisteredUserID.Text)
                    ' If(x, "") turns Nothing globals into empty strings, so every parameter is
                    ' sent with a value.
                    cmd.Parameters.AddWithValue("@Location", If(LicenseLocation, ""))
                    cmd.Parameters.AddWithValue("@SiteKey", If(LicenseSiteKey, ""))
                    cmd.Parameters.AddWithValue("@LicenseComputerName", If(strComputerName, ""))
                    cmd.Parameters.AddWithValue("@SiteKeyComputerName", Environment.MachineName)
                    cmd.Parameters.AddWithValue("@TPCRN", If(LicenseTPCRN, ""))
                    ' Stores the license text still encrypted, including its three-character
                    ' prefix, exactly as it was read from the file.
                    cmd.Parameters.AddWithValue("@LicenseKey", RegDetails.EncLicDetail)
                    ' Booleans are stored as 1 or 0.
                    cmd.Parameters.AddWithValue("@BlockLicense", IIf(LicenseDetails.IsLicenseBlocked = True, 1, 0))
                    cmd.Parameters.AddWithValue("@IsMultiuser", IIf(LicenseDetails.IsMultiuser, 1, 0))
                    cmd.ExecuteNonQuery()
                    Cursor = Cursors.WaitCursor
                    ' Same positional decoding as in ShowLicenseStatus, applied to the module
                    ' string that was just imported.
                    If VisibleModules <> "" Then
                        If VisibleModules.Substring(0, 1) = "I" Then blnIncomeTaxModule = True
                        If VisibleModules.Substring(1, 1) = "T" Then blnTDSCorporateModule = True
                        If VisibleModules.Substring(2, 1) = "P" Then blnPayRollModule = True
                        If VisibleModules.Substring(3, 1) = "A" Then blnAttendanceModule = True
                        If VisibleModules.Substring(4, 1) = "S" Then blnSalaryTDSModule = True
                        If VisibleModules.Substring(5, 1) = "S" Then blnServiceTaxModule = True
                    End If
                    MsgBox("License File Imported Successfully")
                Else
                    Cursor = Cursors.WaitCursor
                    MsgBox("Invalid License file. Make Sure License file is for this Product or Not")
                End If

            End If
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message
            MsgBox(ex.Message)
            ' The error is both shown and logged under this form and handler name.
            LogError("frmRegistrationNew : btnImportLicense_Click", "", ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub frmRegistrationNew_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Check for Demo Expired
        If LicenseType <> License_Type.LIC_FREE And LicenseType <> License_Type.LIC_MULTICO_VER And LicenseType <> License_Type.LIC_VER Then
            ' An expired trial flag takes priority over the day count and ends the check.
            If TrialVersionExpired Then
                MsgBox("Trial/Free Version Version Expired. Contact Contoso Software Co. Phone: 000-0000000 Email: sales@vendor.example", vbCritical)
                LicenseType = License_Type.DEMO_EXPIRED
                Exit Sub
            End If
            ' The trial lasts 365 days. At 300 days the message shows 65 remaining and the type
            ' becomes DEMO_ACTIVE; at 365 it shows 0 and stays active; at 366 the type becomes
            ' DEMO_EXPIRED. Style 64 is the information icon.
            If frmTaxProMainForm.TrailVersionDays <= 365 Then
                MsgBox("Trial/Free Veriosn " & (365 - frmTaxProMainForm.TrailVersionDays).ToString & " day(s) remaining.", 64)
                LicenseType = License_Type.DEMO_ACTIVE
            ElseIf frmTaxProMainForm.TrailVersionDays > 365 Then
                MsgBox("Trial/Free Version Expired. . Contact Contoso Software Co. Phone: 000-0000000 Email: sales@vendor.example", vbCritical)
                LicenseType = License_Type.DEMO_EXPIRED
            End If
        End If
    End Sub

    Private Sub txtRegisteredUserID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRegisteredUserID.TextChanged
        ' For a cloud-hosted database the site key is a hash of the user ID, recomputed on every
        ' change. It replaces the server-bound key set on load.
        If IsDatabaseCloudHosted Then txtSiteKey.Text = PrideTor.TPCrypto.GetHashKey(txtRegisteredUserID.Text)
    End Sub
End Class
