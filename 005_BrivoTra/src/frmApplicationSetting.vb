' Lets the user view and change the SQL Server connection settings, then prepares the database on
' that server and saves the settings. On load, each setting is read from the application's
' registry key first. An empty or zero registry value falls back to the matching KeyName row in
' dsApplicationSetting, while a present registry value is copied into the settings store. The
' shared globals then fill the controls. Edits to the server, server type, authentication or
' credential controls rebuild the connection string through MakeConnectionString, which
' blnFormloading holds off during load. OK validates the input, then either attaches the database
' on the local machine or, for other servers, creates it through InstallDatabase and InstallScript
' when it is missing, and writes the settings to both the registry and the settings store.
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Win32
Public Class frmApplicationSetting
    ''' <summary>
    ''' True while the Load handler fills the controls. Setting a combo index or a text box raises
    ''' change events, and this flag stops those handlers from rebuilding the connection string and
    ''' overwriting the shared globals with values from half-filled controls.
    ''' </summary>
    Dim blnFormloading As Boolean
    Private Sub frmApplicationSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The themed backgrounds are borrowed from buttons on frmAttaindenceRegForm, so that
        ' form's default instance must be reachable here.
        If TPFormMain.blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            btnOk.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Centres the form horizontally within TPFormMain.MaxWidth. For example, MaxWidth 1000 and
        ' a form width of 600 give Left = 200.
        Me.Left = (TPFormMain.MaxWidth - Me.Width) / 2
        Me.BringToFront()
        blnFormloading = True
        ' Each setting below follows the same pattern. The registry value is read first. Val turns
        ' a missing or empty value into 0, which triggers the fallback to the dsApplicationSetting
        ' row with the same KeyName. A non-zero registry value is instead pushed into the settings
        ' store, so the registry wins when both exist.
        intSQLServerType = Val(RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLServerType"))
        If intSQLServerType = 0 Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='SQLServerType'").Length > 0 Then
                intSQLServerType = Val(dsApplicationSetting.Tables(0).Select("KeyName ='SQLServerType'")(0)("KeyValue"))
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("SQLServerType", intSQLServerType.ToString())
        End If
        ' String settings use a blank-after-Trim test instead of zero. The key name's casing here
        ' must match the key name used when saving in btnOk_Click.
        strSQLServerName = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQlServerName")
        If Trim(strSQLServerName) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'").Length > 0 Then
                strSQLServerName = CType(dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'")(0)("KeyValue"), String)
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("SQlServerName", strSQLServerName)
        End If
        ' Kept as Object so the same variable can hold either the registry value or the DataRow's
        ' KeyValue before it is compared with "1".
        Dim objApplyColorTheme As Object
        objApplyColorTheme = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ApplyColorTheme")
        If Trim(objApplyColorTheme) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='ApplyColorTheme'").Length > 0 Then
                objApplyColorTheme = dsApplicationSetting.Tables(0).Select("KeyName ='ApplyColorTheme'")(0)("KeyValue")
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("ApplyColorTheme", objApplyColorTheme)
        End If
        ' Only "1" switches the theme on. Any other value leaves blnApplyColorTheme and the
        ' checkbox unchanged rather than clearing them.
        If objApplyColorTheme = "1" Then
            blnApplyColorTheme = True
            chkApplyColorTheme.Checked = True
        End If
        intAuthenticationMode = Val(RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode"))
        If intAuthenticationMode = 0 Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='AuthenticationMode'").Length > 0 Then
                intAuthenticationMode = Val(dsApplicationSetting.Tables(0).Select("KeyName ='AuthenticationMode'")(0)("KeyValue"))
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("AuthenticationMode", intAuthenticationMode.ToString())
        End If
        strUserID = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName")
        If Trim(strUserID) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='UserName'").Length > 0 Then
                strUserID = CType(dsApplicationSetting.Tables(0).Select("KeyName ='UserName'")(0)("KeyValue"), String)
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("UserName", strUserID)
        End If
        strPassword = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password")
        If Trim(strPassword) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='Password'").Length > 0 Then
                strPassword = CType(dsApplicationSetting.Tables(0).Select("KeyName ='Password'")(0)("KeyValue"), String)
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("Password", strPassword)
        End If
        strRegConnectionString = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString")
        If Trim(strRegConnectionString) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'").Length > 0 Then
                strRegConnectionString = CType(dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'")(0)("KeyValue"), String)
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("SQLConnectionString", strRegConnectionString)
        End If
        intInstallationType = Val(RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "InstallationType"))
        If intInstallationType = 0 Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'").Length > 0 Then
                intInstallationType = Val(dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'")(0)("KeyValue"))
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("InstallationType", intInstallationType.ToString())
        End If
        ' The server PC name is loaded straight into its text box, without passing through
        ' DecryptString as the other string settings do.
        txtSiteKeyServerPCName.Text = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ServerPCName")
        If Trim(txtSiteKeyServerPCName.Text) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
                txtSiteKeyServerPCName.Text = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0)("KeyValue")
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("ServerPCName", txtSiteKeyServerPCName.Text)
        End If
        Dim objIsDatabaseCloudHosted As Object
        objIsDatabaseCloudHosted = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "IsDatabaseCloudHosted")
        If Trim(objIsDatabaseCloudHosted) = "" Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='IsDatabaseCloudHosted'").Length > 0 Then
                objIsDatabaseCloudHosted = dsApplicationSetting.Tables(0).Select("KeyName ='IsDatabaseCloudHosted'")(0)("KeyValue")
            End If
        Else
            TPFormMain.AddUpdateApplicationSetting("IsDatabaseCloudHosted", objIsDatabaseCloudHosted)
        End If
        ' As with the colour theme, only "1" sets the flag. Other values leave
        ' IsDatabaseCloudHosted as it already was.
        If objIsDatabaseCloudHosted = "1" Then
            IsDatabaseCloudHosted = True
            chkIsDatabaseCloudHosted.Checked = True
        End If
        ' Clears the controls before filling them. blnFormloading is still True, so the change
        ' events raised here do not rebuild the connection string.
        cboServerType.SelectedIndex = -1
        cboAuthenticationMode.SelectedIndex = -1
        txtuserId.Text = ""
        txtPassword.Text = ""
        txtServername.Text = ""
        ' The server name, user ID, password and connection string are stored in the form
        ' EncryptString produces, so they go through DecryptString before display.
        txtServername.Text = DecryptString(strSQLServerName)
        ' Server type 1 selects combo index 0. Type 2, or any other value including 0, selects
        ' index 1.
        Select Case intSQLServerType
            Case 1 'SQL Server
                cboServerType.SelectedIndex = 0
            Case 2 'SQL Server 2005
                cboServerType.SelectedIndex = 1
            Case Else
                cboServerType.SelectedIndex = 1
        End Select
        ' Authentication mode 2 selects index 1 and is the only case that fills the credential
        ' boxes. Mode 1, 0 or anything else selects index 0, leaving the credentials blank.
        Select Case intAuthenticationMode
            Case 1
                cboAuthenticationMode.SelectedIndex = 0
            Case 2
                cboAuthenticationMode.SelectedIndex = 1
                txtuserId.Text = DecryptString(strUserID)
                txtPassword.Text = DecryptString(strPassword)
            Case Else
                cboAuthenticationMode.SelectedIndex = 0
        End Select
        ' Installation type 2 means WAN. Every other value, including an unset 0, defaults to LAN.
        Select Case intInstallationType
            Case 2
                optWANInstallation.Checked = True
            Case Else
                optLANInstallation.Checked = True
        End Select
        txtConnectionString.Text = DecryptString(strRegConnectionString)
        ' Loading ends here, so later control edits rebuild the connection string.
        blnFormloading = False
        lblStatus.Visible = False
        lblDBPath.Text = ""
        lblDBPath.Visible = False
        ' The data folder label is shown only for a LAN install with a server name. The machine
        ' part before the instance separator is compared with this computer's name: for
        ' "PC01\SQLEXPRESS" on PC01 the server-side path is used, otherwise the client-side path
        ' is used. The dataset value takes priority over the registry here, the reverse of the
        ' order used above.
        If optLANInstallation.Checked = True And Trim(txtServername.Text) <> "" Then
            If UCase(Split(txtServername.Text, "\")(0)) = UCase(My.Computer.Name) Then
                If dsApplicationSetting.Tables(0).Select("KeyName='TPEDBPathServer'").Length > 0 Then
                    lblDBPath.Text = dsApplicationSetting.Tables(0).Select("KeyName='TPEDBPathServer'")(0)("KeyValue")
                Else
                    lblDBPath.Text = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "TPEDBPathServer")
                End If
                ' The label becomes visible only if a path was found, but the "Data Folder : "
                ' prefix is added either way.
                If Trim(lblDBPath.Text) <> "" Then lblDBPath.Visible = True
                lblDBPath.Text = "Data Folder : " & lblDBPath.Text
            Else
                If dsApplicationSetting.Tables(0).Select("KeyName='TPEDBPathClient'").Length > 0 Then
                    lblDBPath.Text = dsApplicationSetting.Tables(0).Select("KeyName='TPEDBPathClient'")(0)("KeyValue")
                Else
                    lblDBPath.Text = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "TPEDBPathClient")
                End If
                If Trim(lblDBPath.Text) <> "" Then lblDBPath.Visible = True
                lblDBPath.Text = "Data Folder : " & lblDBPath.Text
            End If
        End If
        ' In read-only mode for a non-admin the title is marked. btnOk_Click makes the same check
        ' and returns without saving.
        If blnReadOnly = True And blnAdminLevel = False Then
            Me.Text = Me.Text & " (Read Only)"
        End If
    End Sub
    ''' <summary>
    ''' Index 1 is SQL Server authentication, which enables the credential fields and sets mode 2.
    ''' Any other index, including -1 when cleared, disables them and sets mode 1. The shared
    ''' intAuthenticationMode is updated even during load; only the rebuild below is gated by
    ''' blnFormloading.
    ''' </summary>
    Private Sub cboAuthenticationMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAuthenticationMode.SelectedIndexChanged
        Select Case cboAuthenticationMode.SelectedIndex
            Case 1
                txtuserId.Enabled = True
                lblUserID.Enabled = True
                txtPassword.Enabled = True
                lblPassword.Enabled = True
                txtuserId.BackColor = Color.White
                txtPassword.BackColor = Color.White
                intAuthenticationMode = 2
            Case Else
                txtuserId.Enabled = False
                lblUserID.Enabled = False
                txtPassword.Enabled = False
                lblPassword.Enabled = False
                txtuserId.BackColor = Color.White
                txtPassword.BackColor = Color.White
                intAuthenticationMode = 1
        End Select
        If blnFormloading = False Then
            Select Case cboAuthenticationMode.SelectedIndex
                Case 0, 1
                    MakeConnectionString()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Copies the control values into the shared globals and builds the connection string. It
    ''' writes the string to txtConnectionString only when it is complete; on the early-return paths
    ''' the text box keeps its previous text. Callers ignore the return value and read
    ''' txtConnectionString instead.
    ''' </summary>
    Private Function MakeConnectionString() As String
        If blnFormloading = False Then
            ' Combo index 0 maps to server type 1 and any other index maps to 2. The
            ' authentication mapping on the next lines works the same way.
            intSQLServerType = IIf(cboServerType.SelectedIndex = 0, 1, 2)
            strSQLServerName = txtServername.Text
            intAuthenticationMode = IIf(cboAuthenticationMode.SelectedIndex = 0, 1, 2)
            strPassword = txtPassword.Text
            strUserID = txtuserId.Text
            If Trim(strSQLServerName) = "" Or intAuthenticationMode = 0 Then
                MakeConnectionString = ""
                Exit Function
            End If
            ' Example: server "PC01\SQLEXPRESS" with Windows authentication gives "Data Source
            ' =PC01\SQLEXPRESS ; Integrated Security=True ;". The trailing semicolon lets
            ' btnOk_Click append an Initial Catalog clause directly.
            MakeConnectionString = "Data Source =" & Trim(strSQLServerName)
            Select Case intAuthenticationMode
                Case 1
                    MakeConnectionString = MakeConnectionString & " ; Integrated Security=True ;"
                Case 2
                    ' For SQL authentication, a blank user ID or password yields an empty string
                    ' and leaves txtConnectionString untouched.
                    If Trim(strUserID) = "" Or Trim(strPassword) = "" Then
                        MakeConnectionString = ""
                        Exit Function
                    Else
                        MakeConnectionString = MakeConnectionString & " ; Integrated Security=False ; User Id=" & txtuserId.Text & " ; Password=" & txtPassword.Text & ";"
                    End If
            End Select
            txtConnectionString.Text = MakeConnectionString
        End If
    End Function
    ''' <summary>
    ''' Runs the table-creation script against a connection string that already names the new
    ''' catalog. The script file is chosen by intSQLServerType: 1 picks the 2000 script and 2 picks
    ''' the 2005 script.
    ''' </summary>
    Private Sub InstallScript(ByVal ConnectionString As String)
        Try
            Dim TextStreamReader As StreamReader
            lblStatus.Text = "Creating Tables..."
            lblStatus.Visible = True
            Select Case intSQLServerType
                Case 1
                    TextStreamReader = File.OpenText(Application.StartupPath & "\TaxPro EnterPrize Script2000.sql")
                Case 2
                    TextStreamReader = File.OpenText(Application.StartupPath & "\TaxPro EnterPrize Script2005.sql")
            End Select
            Dim fileText As String = TextStreamReader.ReadToEnd()
            TextStreamReader.Close()
            ' Replaces each line-start GO batch separator, matched case-insensitively, with a
            ' semicolon. This lets the whole file run as one SqlCommand, since GO is a client-side
            ' separator and not T-SQL.
            Dim sqlscript As String = Replace(fileText, vbCrLf & "GO", ";", , , vbTextCompare)
            Using sqlConn As New SqlConnection(ConnectionString)
                sqlConn.Open()
                Dim begin_command = New SqlCommand(sqlscript, sqlConn)
                ' A CommandTimeout of 0 lets the long script run without a time limit.
                begin_command.CommandTimeout = 0
                begin_command.ExecuteNonQuery()
            End Using
        Catch excString As Exception
            LogError(excString.Message, "InstallScript", True)
            ' The error is logged and then rethrown so that btnOk_Click's On Error handler resets
            ' the connection globals and skips closing the form.
            Throw
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            lblStatus.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Creates the database by running the database script on the connection passed in. In
    ''' btnOk_Click this is the master-catalog string built from txtConnectionString.
    ''' </summary>
    Private Sub InstallDatabase(ByVal ConnectionString As String)
        Try
            Dim TextStreamReader As StreamReader
            lblStatus.Text = "Creating Database..."
            lblStatus.Visible = True
            TextStreamReader = File.OpenText(Application.StartupPath & "\Taxpro EnterPrize DataBase Script.sql")
            Dim fileText As String = TextStreamReader.ReadToEnd()
            TextStreamReader.Close()
            Dim sqlscript As String = Replace(fileText, vbCrLf & "GO", ";", , , vbTextCompare)
            Dim sqlConn As SqlConnection
            ' Keeps retrying the open while the error message begins with "Timeout". Any other
            ' failure shows a message and rethrows to the outer handler, which logs it and
            ' rethrows again.
            Do
                Try
                    sqlConn = New SqlConnection(ConnectionString)
                    sqlConn.Open()
                    Exit Do
                Catch excString As Exception
                    If excString.Message.Substring(0, 7) = "Timeout" Then
                    Else
                        MsgBox("Invalid Connection String.", MsgBoxStyle.Information)
                        Throw
                    End If
                End Try
            Loop
            ' The connection opened by the loop is disposed when this block ends.
            Using sqlConn
                Dim begin_command = New SqlCommand(sqlscript, sqlConn)
                begin_command.CommandTimeout = 0
                begin_command.ExecuteNonQuery()
            End Using
        Catch excString As Exception
            LogError(excString.Message, "InstallDatabase", True)
            Throw
        Finally
            lblStatus.Text = ""
            lblStatus.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Saves the settings and prepares the database. Errors jump to ErrorHandler, and every exit
    ''' path passes through LabelError, which closes the connection and restores the cursor.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        On Error GoTo ErrorHandler
        Cursor = Cursors.WaitCursor
        Dim strConn As String
        Dim con As SqlClient.SqlConnection
        Dim cmd As New SqlCommand
        Dim strQuery As String
        Dim dr As SqlDataReader
        Dim DatabaseExist As Boolean
        If blnReadOnly = True And blnAdminLevel = False Then
            GoTo LabelError
        End If

        ' SelectedIndex -1 means no authentication mode was chosen.
        If Trim(txtServername.Text) = "" Or cboAuthenticationMode.SelectedIndex = -1 Then
            MsgBox("Please Specify Server Name & Authentication Mode.", MsgBoxStyle.Information)
            GoTo LabelError
        End If
        If cboAuthenticationMode.SelectedIndex = 1 Then
            If Trim(txtuserId.Text) = "" Or Trim(txtPassword.Text) = "" Then
                MsgBox("In SQL Server Authentication Mode you need to specify User ID. & Password.", MsgBoxStyle.Information)
                GoTo LabelError
            End If
        End If
        ' Refreshes both the shared globals and txtConnectionString from the current controls. The
        ' empty-string check below depends on this call.
        MakeConnectionString()
        ' Under Windows authentication the credentials are cleared so that empty values, rather
        ' than stale ones, are saved.
        If intAuthenticationMode = 1 Then 'Windows Authentication
            strUserID = ""
            strPassword = ""
        End If
        If optLANInstallation.Checked = True Then
            intInstallationType = 1
        Else
            intInstallationType = 2
        End If
        ' This only sets the flag. Clearing it is left to the checkbox handler.
        If chkIsDatabaseCloudHosted.Checked = True Then
            IsDatabaseCloudHosted = True
        End If
        If Trim(txtConnectionString.Text) = "" Then
            MsgBox("Please Enter All the Fields Properly.", MsgBoxStyle.Information)
            GoTo LabelError
        End If
        'Checking if TaxPro EnterPrize DataBase exist on Server.
        If optLANInstallation.Checked = True And UCase(Split(txtServername.Text, "\")(0)) = UCase(My.Computer.Name) Then
            strConn = txtConnectionString.Text
            ' Appends the catalog to the built string. With the earlier example this gives "Data
            ' Source =PC01\SQLEXPRESS ; Integrated Security=True ; Initial Catalog = master ;
            ' timeout=0 ".
            strConn = strConn & " Initial Catalog = master ; timeout=0 "
            con = New SqlClient.SqlConnection(strConn)
            con.Open()
            strQuery = "Select name from master..sysdatabases Where name='TaxPro EnterPrize'"
            cmd = New SqlCommand(strQuery, con)
            cmd.CommandTimeout = 0
            dr = cmd.ExecuteReader()

            Dim strAppStartupPath As String
            strAppStartupPath = Application.StartupPath

            ' No rows from sysdatabases means the database is not yet registered on this server.
            If dr.HasRows = False Then
                dr.Close()
                cmd = Nothing
                ' The IF NOT EXISTS re-checks against sys.databases before the attach, and the
                ' ALTER statements run whether or not the attach happened.
                strQuery = "IF NOT EXISTS (select * from sys.databases sd where name = N'TaxPro EnterPrize') "
                strQuery = strQuery & vbCrLf & " BEGIN "
                ' Single quotes in the startup path are doubled so they stay inside the N'...'
                ' T-SQL literal. For example, C:\A'B becomes C:\A''B.
                strQuery = strQuery & vbCrLf & " CREATE DATABASE [TaxPro EnterPrize] ON (FILENAME = N'" & Replace(strAppStartupPath, "'", "''") & "\Data\TaxPro EnterPrize.mdf'), (FILENAME = N'" & Replace(strAppStartupPath, "'", "''") & "\Data\TaxPro EnterPrize_log.ldf') FOR ATTACH "
                strQuery = strQuery & vbCrLf & " End "
                strQuery = strQuery & vbCrLf & "ALTER DATABASE [TaxPro EnterPrize] SET TRUSTWORTHY ON "
                strQuery = strQuery & vbCrLf & "ALTER DATABASE [TaxPro EnterPrize] SET enable_broker "
                cmd = New SqlCommand(strQuery, con)
                cmd.ExecuteNonQuery()
                lblDBPath.Text = ""
                ' After an attach, the data folder is known to be the application's own Data
                ' folder, so the sys.master_files lookup below is skipped.
                lblDBPath.Text = strAppStartupPath & "\Data"
                lblDBPath.Visible = True
            End If
            strConn = txtConnectionString.Text
            ' The saved connection string targets the application database rather than master.
            strRegConnectionString = strConn & " Initial Catalog =TaxPro EnterPrize ; timeout = 0 "
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLServerType", intSQLServerType.ToString)
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQlServerName", EncryptString(Trim(strSQLServerName)))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode", intAuthenticationMode.ToString)
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName", EncryptString(Trim(strUserID)))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password", EncryptString(Trim(strPassword)))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString", EncryptString(strRegConnectionString))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ServerPCName", Trim(txtSiteKeyServerPCName.Text))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "InstallationType", intInstallationType.ToString)
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ApplyColorTheme", IIf(chkApplyColorTheme.Checked = True, "1", "0"))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "IsDatabaseCloudHosted", IIf(chkIsDatabaseCloudHosted.Checked = True, "1", "0"))

            ' The path is empty only when the database already existed. In that case the folder is
            ' read from sys.master_files. The query runs twice, once for the DBNull test and once
            ' for the value.
            If Trim(lblDBPath.Text) = "" Then
                dr.Close()
                cmd = Nothing
                strQuery = "SELECT  physical_name AS current_file_location FROM sys.master_files Where name='TaxPro EnterPrize'"
                cmd = New SqlCommand(strQuery, con)
                lblDBPath.Text = IIf(IsDBNull(cmd.ExecuteScalar) = True, "", cmd.ExecuteScalar)
                ' Removes the last 22 characters, a backslash plus the 21-character .mdf file
                ' name, leaving the folder. For example, "D:\Srv\Data\" followed by that file name
                ' becomes "D:\Srv\Data".
                lblDBPath.Text = Mid(lblDBPath.Text, 1, lblDBPath.Text.Length - 22)
            End If
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "TPEDBPathServer", lblDBPath.Text.ToString)
            ' The client path prefixes the local machine's share root to the server path. For
            ' example, "D:\Srv\Data" on PC01 becomes "\\PC01\D:\Srv\Data".
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "TPEDBPathClient", "\\" & My.Computer.Name.ToString & "\" & lblDBPath.Text.ToString)

            'Update setting to Database
            TPFormMain.AddUpdateApplicationSetting("SQLServerType", intSQLServerType.ToString)
            TPFormMain.AddUpdateApplicationSetting("SQlServerName", EncryptString(Trim(strSQLServerName)))
            TPFormMain.AddUpdateApplicationSetting("AuthenticationMode", intAuthenticationMode.ToString)
            TPFormMain.AddUpdateApplicationSetting("UserName", EncryptString(Trim(strUserID)))
            TPFormMain.AddUpdateApplicationSetting("Password", EncryptString(Trim(strPassword)))
            TPFormMain.AddUpdateApplicationSetting("SQLConnectionString", EncryptString(Trim(strRegConnectionString)))
            TPFormMain.AddUpdateApplicationSetting("ServerPCName", Trim(txtSiteKeyServerPCName.Text))
            TPFormMain.AddUpdateApplicationSetting("InstallationType", intInstallationType.ToString)
            TPFormMain.AddUpdateApplicationSetting("ApplyColorTheme", IIf(chkApplyColorTheme.Checked = True, "1", "0"))
            TPFormMain.AddUpdateApplicationSetting("IsDatabaseCloudHosted", IIf(chkIsDatabaseCloudHosted.Checked = True, "1", "0"))
            TPFormMain.AddUpdateApplicationSetting("TPEDBPathServer", lblDBPath.Text)
            TPFormMain.AddUpdateApplicationSetting("TPEDBPathClient", "\\" & My.Computer.Name & "\" & lblDBPath.Text)
            ' Replaces the employee-login copy with the current ApplicationSetting.xml. Any
            ' existing file is deleted before the copy.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Employee Login Settings.xml") = True Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Employee Login Settings.xml")
            End If
            FileSystem.FileCopy(Application.StartupPath & "\ApplicationSetting.xml", Application.StartupPath & "\Employee Login Settings.xml")
            Me.Close()
            ' Jumps to cleanup so that the remote branch below is not run after the form has
            ' closed.
            GoTo LabelError
        End If
        ' Remote or WAN branch: the database is found through master, and created if it is
        ' missing.
        If Trim(txtConnectionString.Text) <> "" Then
            strConn = txtConnectionString.Text
            strConn = strConn & " Initial Catalog = master ; timeout=0 "
            con = New SqlClient.SqlConnection(strConn)
            con.Open()
            strQuery = "Select name from master..sysdatabases Where name='TaxPro EnterPrize'"
            cmd = New SqlCommand(strQuery, con)
            cmd.CommandTimeout = 0
            dr = cmd.ExecuteReader()
            If dr.HasRows = True Then
                Dim strDBPath As String
                dr.Close()
                cmd.Clone()
                strQuery = "SELECT  physical_name AS current_file_location FROM sys.master_files Where name='TaxPro EnterPrize'"
                cmd = New SqlCommand(strQuery, con)
                ' As in the local branch, the path is fetched twice and the last 22 characters
                ' (the .mdf file name and its backslash) are removed. This assumes a non-empty
                ' path was returned.
                strDBPath = IIf(IsDBNull(cmd.ExecuteScalar) = True, "", cmd.ExecuteScalar)
                strDBPath = Mid(strDBPath, 1, strDBPath.Length - 22)
                DatabaseExist = True
                strConn = txtConnectionString.Text
                strRegConnectionString = strConn & " Initial Catalog =TaxPro EnterPrize ; timeOut= 0 "
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLServerType", intSQLServerType.ToString)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQlServerName", EncryptString(Trim(strSQLServerName)))
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode", intAuthenticationMode.ToString)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName", EncryptString(Trim(strUserID)))
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password", EncryptString(Trim(strPassword)))
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString", EncryptString(strRegConnectionString))
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ServerPCName", Trim(txtSiteKeyServerPCName.Text))
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "InstallationType", intInstallationType.ToString)
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ApplyColorTheme", IIf(chkApplyColorTheme.Checked = True, "1", "0"))
                RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "IsDatabaseCloudHosted", IIf(chkIsDatabaseCloudHosted.Checked = True, "1", "0"))
                'Update setting to Database
                AddUpdateApplicationSetting("SQLServerType", intSQLServerType.ToString)
                AddUpdateApplicationSetting("SQlServerName", EncryptString(Trim(strSQLServerName)))
                AddUpdateApplicationSetting("AuthenticationMode", intAuthenticationMode.ToString)
                AddUpdateApplicationSetting("UserName", EncryptString(Trim(strUserID)))
                AddUpdateApplicationSetting("Password", EncryptString(Trim(strPassword)))
                AddUpdateApplicationSetting("SQLConnectionString", EncryptString(Trim(strRegConnectionString)))
                AddUpdateApplicationSetting("ServerPCName", Trim(txtSiteKeyServerPCName.Text))
                AddUpdateApplicationSetting("InstallationType", intInstallationType.ToString)
                AddUpdateApplicationSetting("ApplyColorTheme", IIf(chkApplyColorTheme.Checked = True, "1", "0"))
                AddUpdateApplicationSetting("IsDatabaseCloudHosted", IIf(chkIsDatabaseCloudHosted.Checked = True, "1", "0"))
                If Trim(strDBPath) <> "" Then
                    RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "TPEDBPathServer", strDBPath.ToString)
                    ' In this branch the client UNC path uses the server's machine name taken from
                    ' the server text, not this computer's name.
                    RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "TPEDBPathClient", "\\" & Split(txtServername.Text, "\")(0) & "\" & strDBPath.ToString)
                    AddUpdateApplicationSetting("TPEDBPathServer", strDBPath)
                    AddUpdateApplicationSetting("TPEDBPathClient", "\\" & Split(txtServername.Text, "\")(0) & "\" & strDBPath)
                End If
                dr.Close()
            End If
            dr.Close()
            ' When the database is missing, strConn still holds the master-catalog string, so
            ' InstallDatabase creates the database from master. The table script then runs against
            ' a string that names the new catalog.
            If DatabaseExist = False Then
                Call InstallDatabase(strConn)
                strConn = txtConnectionString.Text
                strConn = strConn & "  Initial Catalog = TaxPro EnterPrize ; timeout=0"
                Call InstallScript(strConn)
            End If
            ' Runs whether the database already existed or was just created. In the existing case
            ' these keys are written again with the same values; the data path keys are set only
            ' above.
            strConn = txtConnectionString.Text
            strRegConnectionString = strConn & " Initial Catalog =TaxPro EnterPrize ; timeout = 0 "
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLServerType", intSQLServerType.ToString)
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQlServerName", EncryptString(Trim(strSQLServerName)))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode", intAuthenticationMode.ToString)
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName", EncryptString(Trim(strUserID)))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password", EncryptString(Trim(strPassword)))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString", EncryptString(strRegConnectionString))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ServerPCName", Trim(txtSiteKeyServerPCName.Text))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "InstallationType", intInstallationType.ToString)
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "ApplyColorTheme", IIf(chkApplyColorTheme.Checked = True, "1", "0"))
            RegistryAccess.SetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "IsDatabaseCloudHosted", IIf(chkIsDatabaseCloudHosted.Checked = True, "1", "0"))
            'Update setting to Database
            AddUpdateApplicationSetting("SQLServerType", intSQLServerType.ToString)
            AddUpdateApplicationSetting("SQlServerName", EncryptString(Trim(strSQLServerName)))
            AddUpdateApplicationSetting("AuthenticationMode", intAuthenticationMode.ToString)
            AddUpdateApplicationSetting("UserName", EncryptString(Trim(strUserID)))
            AddUpdateApplicationSetting("Password", EncryptString(Trim(strPassword)))
            AddUpdateApplicationSetting("SQLConnectionString", EncryptString(Trim(strRegConnectionString)))
            AddUpdateApplicationSetting("ServerPCName", Trim(txtSiteKeyServerPCName.Text))
            AddUpdateApplicationSetting("InstallationType", intInstallationType.ToString)
            AddUpdateApplicationSetting("ApplyColorTheme", IIf(chkApplyColorTheme.Checked = True, "1", "0"))
            AddUpdateApplicationSetting("IsDatabaseCloudHosted", IIf(chkIsDatabaseCloudHosted.Checked = True, "1", "0"))
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Employee Login Settings.xml") = True Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Employee Login Settings.xml")
            End If
            FileSystem.FileCopy(Application.StartupPath & "\ApplicationSetting.xml", Application.StartupPath & "\Employee Login Settings.xml")
        End If
        ' Reached only after a successful save. Validation failures and errors go straight to
        ' LabelError and leave the form open.
        Me.Close()
LabelError:
        If con IsNot Nothing Then con.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
' Resets the shared connection globals to empty and zero so that other code does not work with
' half-applied settings. It then logs the error and resumes at cleanup, leaving the form open.
ErrorHandler:
        strRegConnectionString = ""
        intSQLServerType = 0
        strSQLServerName = ""
        intAuthenticationMode = 0
        strUserID = ""
        strPassword = ""
        LogError(Err.Description, "btnOk_Click", True)
        Resume LabelError
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Ignored during load. After that, any real selection rebuilds the connection string.
    ''' </summary>
    Private Sub cboServerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServerType.SelectedIndexChanged
        If blnFormloading = True Then Exit Sub
        Select Case cboServerType.SelectedIndex
            Case 0, 1
                MakeConnectionString()
        End Select
    End Sub
    Private Sub txtServername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServername.TextChanged
        If blnFormloading = False Then
            MakeConnectionString()
        End If
    End Sub
    Private Sub txtuserId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtuserId.TextChanged
        If blnFormloading = False Then
            MakeConnectionString()
        End If
    End Sub
    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If blnFormloading = False Then
            MakeConnectionString()
        End If
    End Sub
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Shows the data folder label only while LAN is selected. The WAN handler below applies the
    ''' opposite rule.
    ''' </summary>
    Private Sub optLANInstallation_Click(sender As Object, e As EventArgs) Handles optLANInstallation.Click
        If optLANInstallation.Checked = True Then
            lblDBPath.Visible = True
        Else
            lblDBPath.Visible = False
        End If
    End Sub
    Private Sub optWANInstallation_Click(sender As Object, e As EventArgs) Handles optWANInstallation.Click
        If optWANInstallation.Checked = True Then
            lblDBPath.Visible = False
        Else
            lblDBPath.Visible = True
        End If
    End Sub
    Private Sub txtSiteKeyServerPCName_TextChanged(sender As Object, e As EventArgs) Handles txtSiteKeyServerPCName.TextChanged

    End Sub

    ''' <summary>
    ''' Updates the shared theme flag immediately, before OK is pressed, so the new value stays in
    ''' effect even if the form is cancelled.
    ''' </summary>
    Private Sub chkApplyColorTheme_CheckedChanged(sender As Object, e As EventArgs) Handles chkApplyColorTheme.CheckedChanged
        If chkApplyColorTheme.Checked = True Then
            blnApplyColorTheme = True
        Else
            blnApplyColorTheme = False
        End If
    End Sub

    ''' <summary>
    ''' Updates the shared cloud-hosted flag immediately, independent of OK or Cancel.
    ''' </summary>
    Private Sub chkIsDatabaseCloudHosted_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsDatabaseCloudHosted.CheckedChanged
        If chkIsDatabaseCloudHosted.Checked = True Then
            IsDatabaseCloudHosted = True
        Else
            IsDatabaseCloudHosted = False
        End If
    End Sub

#Region "Default Instance"

    ''' <summary>
    ''' Holds the lazily created default form, which DefInstance replaces once the form has been
    ''' disposed.
    ''' </summary>
    Private Shared m_FormDefInstance As frmApplicationSetting
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Returns the shared form, building a new one when none exists or the previous one was
    ''' disposed, for example after Me.Close. The setter lets callers replace or clear the stored
    ''' instance.
    ''' </summary>
    Public Shared Property DefInstance() As frmApplicationSetting
        Get
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmApplicationSetting()
                m_InitializingDefInstance = False
            End If
            Return m_FormDefInstance
        End Get
        Set(ByVal value As frmApplicationSetting)
            m_FormDefInstance = value
        End Set
    End Property

#End Region
End Class
