Imports System.Globalization
Imports TeamNet.Data.FileExport
Imports System.Threading
Imports System.Net
Imports System.Net.WebRequestMethods
Imports System.IO
Imports Microsoft.VisualBasic
Imports BrivoTra.TPFormMain
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole startup sequence for the main window. It checks for a second instance, then
    ''' loads or creates the settings files and works out the connection, server, theme, user and
    ''' password settings. It opens the shared SQL connection, runs the login dialog and works out
    ''' the trial and license state. Last, it shows or hides menus from the license modules and
    ''' feature rows and starts the background worker. Steps run in order, and any exception aborts
    ''' the remaining steps.
    ''' </summary>
    Private Sub frmTaxProMainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' Forces TLS 1.2 for outbound HTTPS and raises the per-host connection limit so
            ' parallel requests to one host are not queued. Any failure here is swallowed so that
            ' startup continues.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            ServicePointManager.DefaultConnectionLimit = 9999
        Catch ex2 As Exception

        End Try

        Try

            ' Starting license state; the free-license rules and the registration dialogs further
            ' down may change it.
            LicenseType = License_Type.DEMO_ACTIVE

            ' The count includes the current process, so more than one match means another copy
            ' with the same process name is running; End then terminates the whole application at
            ' once.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                MsgBox("Another Instance of " & Application.ProductName & " is already running.", MsgBoxStyle.Exclamation)
                End
            End If

            Me.WindowState = FormWindowState.Maximized
            MaxWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
            ' MaxHeight is the working-area height minus 10%, e.g. a 1040 pixel working area gives
            ' 1040 - 104 = 936.
            MaxHeight = (Screen.PrimaryScreen.WorkingArea.Size.Height) - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)

            ' Settings live in an XML file beside the executable; when it is absent,
            ' CreateApplicationSetting builds it. Several later lookups index Tables(0) without
            ' checking Tables.Count, so this step must leave at least one table in
            ' dsApplicationSetting.
            If System.IO.File.Exists(Application.StartupPath & "\ApplicationSetting.xml") Then
                Dim ApplicationXMLPath As String = Application.StartupPath & "\ApplicationSetting.xml"
                dsApplicationSetting.ReadXml(ApplicationXMLPath)
            Else
                CreateApplicationSetting()
            End If

            ' Same load-or-create pattern for the database change information file.
            If System.IO.File.Exists(Application.StartupPath & "\DBChangesInfo.xml") Then
                Dim DBChangesXMLPath As String = Application.StartupPath & "\DBChangesInfo.xml"
                dsDBChangeInfo.ReadXml(DBChangesXMLPath)
            Else
                CreateDBChangesInfo()
            End If

            CreateDirectories()

            ' Every module flag and registration value is reset here, so only VisibleModules and
            ' the free-license rule below can switch modules on.
            blnIncomeTaxModule = False
            blnTDSCorporateModule = False
            blnPayRollModule = False
            blnAttendanceModule = False
            blnSalaryTDSModule = False
            blnServiceTaxModule = False
            blnHRModule = False
            strRegisteredMobileNo = ""
            strRegisteredEmailID = ""
            strRegisteredFreeUser = ""
            strLastOTPReceived = ""


            ' LLCD holds the date of the last online license check. An online check is required
            ' when the value is empty, unparseable or more than 7 days old; e.g. a last check on
            ' the 1st and today the 9th gives 8 days, so a check is required.
            Dim LastLicenseCheckDate As String = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "LLCD")
            If String.IsNullOrEmpty(LastLicenseCheckDate) Then
                blnRequireToCheckOnlineLicense = True
            ElseIf IsDate(LastLicenseCheckDate) Then
                dtLastLicenseCheckDate = DateValue(LastLicenseCheckDate)
                If DateDiff(DateInterval.Day, dtLastLicenseCheckDate, Date.Now) > 7 Then
                    blnRequireToCheckOnlineLicense = True
                End If
            Else
                blnRequireToCheckOnlineLicense = True
            End If

            strRegConnectionString = ""
            ' This value is read again after the settings block, and that later read is the one
            ' that counts.
            strRegConnectionString = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString").ToString
            If dsApplicationSetting.Tables.Count > 0 Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredMobileNo'").Length > 0 Then
                    ' Values in the settings XML are stored encrypted and decrypted on load; only
                    ' the first row with a matching KeyName is used.
                    strRegisteredMobileNo = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredMobileNo'")(0)("KeyValue"))
                End If

                If dsApplicationSetting.Tables(0).Select("KeyName ='RegisterEmailID'").Length > 0 Then
                    strRegisteredEmailID = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='RegisterEmailID'")(0)("KeyValue"))
                End If
                If dsApplicationSetting.Tables(0).Select("KeyName ='Flag'").Length > 0 Then
                    strRegisteredFreeUser = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='Flag'")(0)("KeyValue"))
                End If
                If dsApplicationSetting.Tables(0).Select("KeyName ='LastOTPReceived'").Length > 0 Then
                    strLastOTPReceived = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='LastOTPReceived'")(0)("KeyValue"))
                End If
            End If
            strRegConnectionString = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString").ToString
            ' Registry takes precedence. When the registry is empty, the XML value is used and
            ' copied back into the registry. When the registry has a value, it is mirrored into
            ' the XML and rewritten trimmed.
            If Trim(strRegConnectionString) = "" Then

                If dsApplicationSetting.Tables.Count > 0 AndAlso dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'").Length > 0 Then
                    strRegConnectionString = dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'")(0)("KeyValue").ToString
                    If Not String.IsNullOrEmpty(strRegConnectionString) Then
                        RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString", Trim(strRegConnectionString))
                    End If
                End If
            Else
                TPFormMain.AddUpdateApplicationSetting("SQLConnectionString", strRegConnectionString)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString", Trim(strRegConnectionString))
            End If

            If Trim(strRegConnectionString) = "" Then
                ' If neither source supplied a connection string, the settings dialog is shown
                ' modally so one can be entered before the connection is opened.
                frmApplicationSetting.DefInstance.ShowDialog()
            End If
            If Not String.IsNullOrEmpty(strRegConnectionString) Then
                ' VB gives And higher precedence than Or, so this reads as (first character is
                ' A–Z) Or (first character is 0–9) after uppercasing. Such a value is treated as
                ' plain text and encrypted, so later code can always call DecryptString on it.
                ' E.g. a string starting with "D" (code 68) falls in 65–90 and is encrypted.
                If Asc(UCase(Strings.Left(strRegConnectionString, 1))) >= 65 And Asc(UCase(Strings.Left(strRegConnectionString, 1))) <= 90 Or Asc(UCase(Strings.Left(strRegConnectionString, 1))) >= 48 And Asc(UCase(Strings.Left(strRegConnectionString, 1))) <= 57 Then
                    strRegConnectionString = EncryptString(strRegConnectionString)
                End If
            End If

            ' Same registry-then-XML lookup for the server name.
            strSQLServerName = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQlServerName").ToString
            If Trim(strSQLServerName) = "" Then
                If dsApplicationSetting.Tables.Count > 0 And dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'").Length > 0 Then
                    strSQLServerName = dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'")(0)("KeyValue")
                End If
            Else
                TPFormMain.AddUpdateApplicationSetting("SQlServerName", strSQLServerName)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQlServerName", Trim(strSQLServerName))
            End If

            If Not String.IsNullOrEmpty(strSQLServerName) Then
                If Asc(UCase(Strings.Left(strSQLServerName, 1))) >= 65 And Asc(UCase(Strings.Left(strSQLServerName, 1))) <= 90 Or Asc(UCase(Strings.Left(strSQLServerName, 1))) >= 48 And Asc(UCase(Strings.Left(strSQLServerName, 1))) <= 57 Then
                    strSQLServerName = EncryptString(strSQLServerName)
                End If
            End If
            ' Unlike the connection string, the server name ends up decrypted here and stays in
            ' plain text.
            strSQLServerName = DecryptString(strSQLServerName)

            ' Theme setting: registry first, then XML. A registry value is mirrored into the XML
            ' but not rewritten to the registry. Only the exact string "1" turns the theme on.
            Dim GetColorTheme As Object = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ApplyColorTheme")
            If Trim(GetColorTheme) = "" Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='ApplyColorTheme'").Length > 0 Then
                    GetColorTheme = dsApplicationSetting.Tables(0).Select("KeyName ='ApplyColorTheme'")(0)("KeyValue")
                End If
            Else
                TPFormMain.AddUpdateApplicationSetting("ApplyColorTheme", GetColorTheme)
            End If
            If GetColorTheme = "1" Then
                blnApplyColorTheme = True
            End If

            ' Same pattern and same "1" rule for the cloud-hosted database flag.
            Dim GetIsDatabaseCloudHosted As Object = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "IsDatabaseCloudHosted")
            If Trim(GetIsDatabaseCloudHosted) = "" Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='IsDatabaseCloudHosted'").Length > 0 Then
                    GetIsDatabaseCloudHosted = dsApplicationSetting.Tables(0).Select("KeyName ='IsDatabaseCloudHosted'")(0)("KeyValue")
                End If
            Else
                TPFormMain.AddUpdateApplicationSetting("IsDatabaseCloudHosted", GetIsDatabaseCloudHosted)
            End If
            If GetIsDatabaseCloudHosted = "1" Then
                IsDatabaseCloudHosted = True
            End If

            ' Val returns 0 for empty or non-numeric text, so 0 is taken to mean "not set in the
            ' registry" and the XML value is used instead.
            intInstallationType = Val(RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "InstallationType").ToString)
            If intInstallationType = 0 Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'").Length > 0 Then
                    intInstallationType = Val(dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'")(0)("KeyValue"))
                End If

            Else
                TPFormMain.AddUpdateApplicationSetting("InstallationType", intInstallationType.ToString)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "InstallationType", intInstallationType)
            End If

            ' Authentication mode follows the same 0-means-unset rule, and the result is also
            ' copied into intPayslipAuthMode.
            Dim intAuthenticationMode As Integer = Val(RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode").ToString)
            If intAuthenticationMode = 0 Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='AuthenticationMode'").Length > 0 Then
                    intAuthenticationMode = Val(dsApplicationSetting.Tables(0).Select("KeyName ='AuthenticationMode'")(0)("KeyValue"))
                End If

            Else
                TPFormMain.AddUpdateApplicationSetting("AuthenticationMode", intAuthenticationMode.ToString)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode", intAuthenticationMode)
            End If
            intPayslipAuthMode = intAuthenticationMode

            ' User name uses the same lookup and mirroring, then the same first-character test, so
            ' strUserID ends up in encrypted form.
            strUserID = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName").ToString
            If Trim(strUserID) = "" Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='UserName'").Length > 0 Then
                    strUserID = dsApplicationSetting.Tables(0).Select("KeyName ='UserName'")(0)("KeyValue")
                End If
            Else
                TPFormMain.AddUpdateApplicationSetting("UserName", strUserID)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName", Trim(strUserID))
            End If
            If Trim(strUserID) <> "" Then
                If Asc(UCase(Strings.Left(strUserID, 1))) >= 65 And Asc(UCase(Strings.Left(strUserID, 1))) <= 90 Or Asc(UCase(Strings.Left(strUserID, 1))) >= 48 And Asc(UCase(Strings.Left(strUserID, 1))) <= 57 Then
                    strUserID = EncryptString(strUserID)
                End If
            End If

            ' Password is handled like the user name, and only its encrypted form is stored in
            ' strServerPassword.
            Dim GetPasswordPas = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password").ToString
            If Trim(GetPasswordPas) = "" Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='Password'").Length > 0 Then
                    GetPasswordPas = dsApplicationSetting.Tables(0).Select("KeyName ='Password'")(0)("KeyValue")
                End If
            Else
                TPFormMain.AddUpdateApplicationSetting("Password", GetPasswordPas)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password", Trim(GetPasswordPas))
            End If
            If Trim(GetPasswordPas) <> "" Then
                If Asc(UCase(Strings.Left(GetPasswordPas, 1))) >= 65 And Asc(UCase(Strings.Left(GetPasswordPas, 1))) <= 90 Or Asc(UCase(Strings.Left(GetPasswordPas, 1))) >= 48 And Asc(UCase(Strings.Left(GetPasswordPas, 1))) <= 57 Then
                    GetPasswordPas = EncryptString(GetPasswordPas)
                End If
            End If
            strServerPassword = GetPasswordPas

            ' Copies the current culture but forces dd/MM/yyyy with a "/" separator on this
            ' thread. The DateValue and Format calls below rely on day-first order, e.g.
            ' "05/03/2024" parses as 5 March. The IsDate check on LLCD above ran before this
            ' change.
            Dim Culture As New System.Globalization.CultureInfo(CultureInfo.CurrentCulture.Name)
            Culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Culture.DateTimeFormat.DateSeparator = "/"
            Thread.CurrentThread.CurrentCulture = Culture

            ' Any assembly name other than the enterprise one is treated as the payroll edition,
            ' which hides the deductee, salary TDS, HR and TDS report menus. The title is built
            ' from major.minor.revision, leaving out the build number. Later menu code can show
            ' some of these items again.
            If System.Reflection.Assembly.GetExecutingAssembly.GetName.Name <> "TaxPro EnterPrize" Then
                PayrollAttendanceActivated = True
                Me.Text = "TaxPro Payroll Ver." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Revision.ToString
                MenuDeductee.Visible = False
                MenuSalaryTDS.Visible = False
                MenuHR.Visible = False
                TDSReportsToolStripMenuItem.Visible = False

            Else
                PayrollAttendanceActivated = False
                Me.Text = "TaxPro EnterPrize Ver." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Revision.ToString
            End If

            ' The connection string stays encrypted until here. cnTpForms is opened once and stays
            ' open for every query that follows.
            strSqlConnection = DecryptString(strRegConnectionString)
            cnTpForms = New SqlClient.SqlConnection(strSqlConnection)
            cnTpForms.Open()

            ' The trial calculations take the current date from the database server's GetDate, not
            ' from the local clock.
            StrSql = "Select GetDate() "
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            dtCurrentDate = sqlCmdTPForms.ExecuteScalar
            ' The attendance form's Load handler is called directly so that its Button5 and
            ' Button6 background images can be used for theming.
            frmAttaindenceRegForm.frmAttaindenceRegForm_Load(sender, e)
            If blnApplyColorTheme Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Me.BackgroundImageLayout = ImageLayout.Stretch
                Panel1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                ContextMenuStrip2.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                StatusStrip1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Login runs modally; strLoginUserName, shown in the status bar below, is read only
            ' after it returns.
            frmLogin.DefInstance.ShowDialog()
            frmLogin.Close()
            ' Installation date defaults to the server date and is replaced when the registry
            ' value below exists.
            InstallationDate = Format(dtCurrentDate, "dd/MM/yyyy")
            Dim GetPreviousInstallationDate = RegistryAccess.GetKeyValue("System\CurrentControlSet\Control\TimeZoneInformation", "DaylightDateType918")
            If GetPreviousInstallationDate <> "" Then
                Dim TempcurrentDate = ""
                ' Each character's code is lowered by 25. The result must be at least eight
                ' characters in ddMMyyyy order, which are then split into dd/MM/yyyy, e.g.
                ' 05032024 gives 05/03/2024. A shorter result makes Substring throw, and the outer
                ' Catch then ends the load.
                For ir = 1 To Len(GetPreviousInstallationDate)
                    TempcurrentDate = TempcurrentDate & Chr(Asc(Mid(GetPreviousInstallationDate, ir, 1)) - 25)
                Next
                InstallationDate = Format(DateValue(TempcurrentDate.Substring(0, 2) & "/" & TempcurrentDate.Substring(2, 2) & "/" & TempcurrentDate.Substring(4, 4)), "dd/MM/yyyy")
            End If
            ' Only the first row of the trial table is read. The reader is closed before the
            ' insert because a second command on the same connection fails while a reader is still
            ' open there.
            StrSql = "Select * From [EnterPrize Trial Version Details]"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If Not sqlReaderTPForms.Read Then
                sqlReaderTPForms.Close()
                StrSql = "Insert Into [EnterPrize Trial Version Details] (InstallationDate,TrialDays,TrialFlag) " & _
                         " Values (@InstallationDate,0,0)"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' With no row yet, a first row is written with the encrypted installation date and
                ' TrialFlag 0, so this run starts a new trial.
                sqlCmdTPForms.Parameters.AddWithValue("@InstallationDate", EncryptString(InstallationDate))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
                dtInstallationDate = DateValue(InstallationDate)
                TrialVersionExpired = False
            Else
                InstallationDate = DecryptString(sqlReaderTPForms("InstallationDate"))
                ' A DBNull TrialFlag counts as 0, and any non-zero value means the trial has
                ' expired. IIf evaluates both branches, which the DBNull guard tolerates because
                ' the reader just returns the DBNull value.
                TrialVersionExpired = IIf(IIf(IsDBNull(sqlReaderTPForms("TrialFlag")) = True, 0, sqlReaderTPForms("TrialFlag")) <> 0, True, False)
                dtInstallationDate = DateValue(InstallationDate)
                ' DemoExtensionFlag is stored encrypted; a null is treated as empty, and only a
                ' decrypted "1" marks an earlier extension.
                If DecryptString(IIf(IsDBNull(sqlReaderTPForms("DemoExtensionFlag")) = True, "", sqlReaderTPForms("DemoExtensionFlag"))) = "1" Then
                    DemoExtendedPreviously = True
                End If
            End If
            sqlReaderTPForms.Close()
            ' Once TrialFlag is 1 it is read back at startup and this recalculation is skipped. A
            ' server date earlier than the installation date also marks the trial expired. The
            ' update has no WHERE clause, so it flags every row.
            If TrialVersionExpired = False Then
                If dtCurrentDate < dtInstallationDate Then
                    TrialVersionExpired = True
                    StrSql = "Update [EnterPrize Trial Version Details] Set TrialFlag=1"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()

                Else

                    ' Whole days between installation and the server date; e.g. 366 days exceeds
                    ' 365, so the trial expires and the flag is stored.
                    TrailVersionDays = DateDiff(DateInterval.Day, dtInstallationDate, dtCurrentDate)
                    If TrailVersionDays > 365 Then
                        TrialVersionExpired = True
                        StrSql = "Update [EnterPrize Trial Version Details] Set TrialFlag=1"
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                End If
            End If


            sllblUserName.Text = "Logged In : " & strLoginUserName
            lblLoginTime.Text = "Login Time : " & Date.Now.ToString
            ' The comparison is case-insensitive, so "admin" or "Admin" also get admin level.
            If UCase(strLoginUserName) = "ADMIN" Then
                blnAdminLevel = True
            Else
                blnAdminLevel = False
            End If


            ' The first non-null row supplies the deletion password and turns on DeleteSecurity.
            ' DeleteSecurity is not set back to False here when no row exists.
            AssesseeDeletionPassword = ""
            StrSql = "Select Password From [Password For Deletion] Where Password Is Not Null "
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.Read Then
                AssesseeDeletionPassword = sqlReaderTPForms(0)
                DeleteSecurity = True
            End If
            sqlReaderTPForms.Close()

            ' These schema changes run after login and before the feature and license queries.
            DBChange.AddFieldToDeductorOptionTable()
            DBChange.AddFieldToEstablishmentESICDetailsTable()
            DBChange.CreateRegistrationDetailTable()


            ' Each feature row's FeatureID is stored encrypted, so the lookups below compare
            ' against EncryptString of the numeric id.
            StrSql = "Select * From [Enterprize Feature Management]"
            adFeatures = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adFeatures.Fill(FeaturesCollection, "FeaturesCollection")


            ' The server PC name comes from the registry, then the XML, then the local machine
            ' name. Unlike the settings above, it is not mirrored back to either store.
            Dim GetServerPCName = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ServerPCName").ToString
            If GetServerPCName = "" Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
                    GetServerPCName = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0)("KeyValue")
                End If
                If GetServerPCName = "" Then
                    GetServerPCName = Environment.MachineName
                End If
            End If
            LicenseMachineName = GetServerPCName

            ' The module, license type, user id and TPCRN checks below read license state after
            ' this check has run.
            Dim LicenClass As New LicenseTool
            LicenClass.CheckLicenseFromDB(LicenseMachineName)

            ' VisibleModules is positional: index 0 I, 1 T, 2 P, 3 A, 4 S (salary TDS), 5 S
            ' (service tax). E.g. "ITPA-S" enables every flag except salary TDS. A non-empty value
            ' shorter than six characters makes Substring throw and aborts the rest of the load.
            If VisibleModules <> "" Then
                If VisibleModules.Substring(0, 1) = "I" Then
                    blnIncomeTaxModule = True
                End If
                If VisibleModules.Substring(1, 1) = "T" Then
                    blnTDSCorporateModule = True
                End If
                If VisibleModules.Substring(2, 1) = "P" Then
                    blnPayRollModule = True
                End If
                If VisibleModules.Substring(3, 1) = "A" Then
                    blnAttendanceModule = True
                End If
                If VisibleModules.Substring(4, 1) = "S" Then
                    blnSalaryTDSModule = True
                End If
                If VisibleModules.Substring(5, 1) = "S" Then
                    blnServiceTaxModule = True
                End If
            End If
            ' Not binds tighter than And here. A license that is neither LIC_VER nor
            ' LIC_MULTICO_VER becomes LIC_FREE when the free flag is "Yes" or a 10-character
            ' mobile number is stored. The free license is valid 365 days from installation and
            ' enables payroll, salary TDS and attendance.
            If Not LicenseType = License_Type.LIC_VER And Not LicenseType = License_Type.LIC_MULTICO_VER And (strRegisteredFreeUser = "Yes" Or strRegisteredMobileNo.Length = 10) Then
                LicenseFY = "2021-2022"
                LicenseType = License_Type.LIC_FREE
                LicenseValidUpto = dtInstallationDate.AddDays(365)
                blnPayRollModule = True
                blnSalaryTDSModule = True
                blnAttendanceModule = True
                LicenseTPCRN = "FREELICVER"

            End If




            ' Demo users who have neither the free flag nor a 10-character mobile number are asked
            ' to register modally.
            If (strRegisteredFreeUser <> "Yes" Or Not (strRegisteredMobileNo.Length = 10)) And (LicenseType = License_Type.DEMO_ACTIVE Or LicenseType = License_Type.DEMO_EXPIRED) Then
                frmRegisterFreeLicense.ShowDialog()
                frmRegisterFreeLicense.BringToFront()
            End If

            ' Automatic EL/CL calculation is tied to one specific license user id.
            If LicenseUserId = "purchase@client.example" Then
                blnElClAutoCalculation = True
            Else
                blnElClAutoCalculation = False
            End If

            If LicenseType = License_Type.DEMO_EXPIRED Then
                frmRegistrationNew.DefInstance.ShowDialog()
            End If

            ' A free license on an expired trial is downgraded to DEMO_EXPIRED, so it cannot
            ' outlast the 365-day trial check above.
            If LicenseType = License_Type.LIC_FREE And TrialVersionExpired = True Then
                LicenseType = License_Type.DEMO_EXPIRED
                frmRegistrationNew.DefInstance.ShowDialog()
            End If

            ' A positive employee strength from the license is used, but demo and free licenses
            ' are then capped to MaxEmployeeAllowedInDemo whatever was read.
            If strEmployeeStrength <> "" And Val(strEmployeeStrength) > 0 Then
                EmployeeStrength = Convert.ToInt64(strEmployeeStrength)
            End If

            If LicenseType = License_Type.DEMO_ACTIVE Or LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.LIC_FREE Then
                EmployeeStrength = MaxEmployeeAllowedInDemo
            End If

            frmRegistration.Close()

            ' The result is False only when corporate TDS is licensed without salary TDS; e.g.
            ' S=False, T=True gives False, and the other three combinations give True.
            If blnSalaryTDSModule = False And blnTDSCorporateModule = False Then
                blnShowSalaryTDS = True
            Else
                If blnSalaryTDSModule = True And blnTDSCorporateModule = False Then
                    blnShowSalaryTDS = True
                ElseIf blnSalaryTDSModule = True And blnTDSCorporateModule = True Then
                    blnShowSalaryTDS = True
                Else
                    blnShowSalaryTDS = False
                End If
            End If


            ' A paid license with a user id but no TPCRN gets one mapped here.
            If LicenseUserId <> "" And LicenseTPCRN = "" And (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER) Then
                AssignMappedTPCRN()
            End If

            If LicenseType = License_Type.DEMO_EXPIRED Then
                ' An expired demo hides every non-separator item of the context menu through
                ' InvisibleMenu.
                For i = 0 To ContextMenuStrip2.Items.Count - 1
                    If Not TypeOf (ContextMenuStrip2.Items(i)) Is ToolStripSeparator Then
                        InvisibleMenu(ContextMenuStrip2.Items(i))
                    End If
                Next
            ElseIf LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Then
                ' For paid licenses only positions 2, 3 and 4 of VisibleModules drive menus here;
                ' positions 0, 1 and 5 are matched but do nothing. Tag = 1 marks a menu hidden for
                ' licensing. An empty string shows all three menus.
                MenuHR.Visible = True
                If Trim(TPFormMain.VisibleModules) <> "" Then
                    For i = 0 To TPFormMain.VisibleModules.Length - 1
                        Select Case i
                            Case 0
                            Case 1
                            Case 5
                            Case 2
                                If TPFormMain.VisibleModules.Chars(i) = "P" Then
                                    MenuPayroll.Visible = True
                                ElseIf TPFormMain.blnPayRollModule = True Then
                                    MenuPayroll.Visible = True
                                Else
                                    MenuPayroll.Visible = False
                                    MenuPayroll.Tag = 1
                                End If
                            Case 3
                                If TPFormMain.VisibleModules.Chars(i) = "A" Then
                                    MenuAttendance.Visible = True
                                ElseIf TPFormMain.blnAttendanceModule = True Then
                                    MenuAttendance.Visible = True
                                Else
                                    MenuAttendance.Visible = False
                                    MenuAttendance.Tag = 1
                                End If
                            Case 4
                                If TPFormMain.VisibleModules.Chars(i) = "S" Then
                                    MenuSalaryTDS.Visible = True
                                ElseIf TPFormMain.blnSalaryTDSModule = True Then
                                    MenuSalaryTDS.Visible = True
                                Else
                                    MenuSalaryTDS.Visible = False
                                    MenuSalaryTDS.Tag = 1
                                End If

                        End Select
                    Next
                Else
                    MenuPayroll.Visible = True
                    MenuAttendance.Visible = True
                    MenuSalaryTDS.Visible = True
                End If
            Else
                ' Demo-active and free licenses see all three menus, with any licensing Tag
                ' cleared.
                MenuPayroll.Visible = True
                MenuPayroll.Tag = Nothing
                MenuAttendance.Visible = True
                MenuAttendance.Tag = Nothing
                MenuSalaryTDS.Visible = True
                MenuSalaryTDS.Tag = Nothing
            End If

            ' Feature 6 missing from the feature table hides the employee mapping utility.
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(6.ToString()) & "'").Length = 0 Then
                EmployeeMappingUtilityToolStripMenuItem.Visible = False
            End If

            ' In the payroll edition, a missing attendance module hides both the modules menu and
            ' the attendance menu, overriding the settings above.
            If PayrollAttendanceActivated = True And blnAttendanceModule = False Then
                menuModules.Visible = False
                MenuAttendance.Visible = False

            End If
            ' Features 16 and 18 gate the PF attendance register and salary voucher menus in the
            ' same way.
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(16.ToString()) & "'").Length = 0 Then
                PFAttendanceRegisterToolStripMenuItem.Visible = False
            End If
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(18.ToString()) & "'").Length = 0 Then
                EmployeeSalaryVoucherToolStripMenuItem.Visible = False
            End If
            ' One specific TPCRN always gets the salary voucher menu, whatever feature 18 says.
            If LicenseTPCRN = "1519761507" Then
                EmployeeSalaryVoucherToolStripMenuItem.Visible = True
            End If
            SalaryControlStatementToolStripMenuItem.Visible = True
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(21.ToString()) & "'").Length = 0 Then
                MusterRollCumWagesRegisterToolStripMenuItem.Visible = False
            End If
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(19.ToString()) & "'").Length = 0 Then
                PaySheetToolStripMenuItem.Visible = True
            End If

            ' The organisation index opens before the remaining feature flags are set. Those flags
            ' are only ever set True here, so a missing feature leaves whatever value the flag
            ' already had.
            frmOrganisationIndex.Show()

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(26.ToString()) & "'").Length > 0 Then
                blnImportAdvanceDetailFromExcelTemplateFeature = True
            End If

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(25.ToString()) & "'").Length > 0 Then
                blnImportLoanDetailFromExcelTemplateFeature = True
            End If

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(27.ToString()) & "'").Length > 0 Then
                blnCalculateLeaveEncashmentDivisionBy30 = True
            End If

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(28.ToString()) & "'").Length > 0 Then
                blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = True
            End If

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(29.ToString()) & "'").Length > 0 Then
                blnImportAttendanceAndPaidLeaveFromExcel = True
            End If

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(30.ToString()) & "'").Length > 0 Then
                blnImportVariableAllowanceAndDeductionFromExcel = True
            End If
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(31.ToString()) & "'").Length > 0 Then
                blnCustomizePayslipVeltetra = True
            End If


            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(32.ToString()) & "'").Length > 0 Then
                blnPaidLeaveCustomizationLWCOALOD = True
            End If

            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(33.ToString()) & "'").Length > 0 Then
                blnEmployeeIndexCustomizationVeltetra = True
            End If

            lblLicenseUsedID.Text = LicenseUserId

            ' The background worker starts last, after all license and feature state is settled.
            ' RunWorkerAsync throws if the worker is already busy, so it is started only here.
            bgUpdate.RunWorkerAsync()
        Catch ex As Exception
            ' Any failure logs the message and then the stack trace and skips the remaining steps,
            ' including starting the worker.
            Errors.LogError(ex.Message, "frmTaxProMainForm_Load", True)
            Errors.LogError(ex.StackTrace.ToString, "frmTaxProMainForm_Load", False)
        End Try

        ' Runs after both success and failure, so FormLoaded becomes True even when loading
        ' stopped partway.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        FormLoaded = True


    End Sub

End Class
