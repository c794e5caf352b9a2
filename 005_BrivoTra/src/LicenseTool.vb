' Decides the license state of this installation and writes it into shared variables such as
' LicenseUserId, LicenseType, LicenseValidUpto, VisibleModules and the module flags, which other
' code reads. CheckLicenseFromDB is the entry point. It picks a RegistrationDetails row by cloud
' hosting, by whether this machine is the named server, and by site key and machine names, then
' decrypts that row's JSON license. It calls CheckOnlineLicense when a routine online check is
' required or the license has expired. When RegistrationDetails is empty, it runs CheckOldLicense
' to match site keys in the legacy LicenseDetails table, asks RegistrationApi for a current
' license by TPCRN, and inserts it as a RegistrationDetails row so later runs find it there. Every
' method shares the connection cnTpForms and the StrSql variable, and each logs exceptions instead
' of throwing them.
Imports System.Data.SqlClient
Imports PrideTor
Imports Newtonsoft.Json

''' <summary>
''' The only state this class keeps itself is ThisMachineSiteKey; every other result goes into
''' shared variables, so the order in which its methods run decides what those variables hold
''' afterwards.
''' </summary>
Public Class LicenseTool
    ''' <summary>
    ''' Site key bound to this machine, filled by CheckLicenseFromDB from
    ''' LicenseKey.GetServerBoundSiteKey; it keeps its earlier value when that call throws, and the
    ''' server and client paths match it against the SiteKey column.
    ''' </summary>
    Public ThisMachineSiteKey As String
    ''' <summary>
    ''' ServerMachineName names the computer the license is tied to; compared with this machine it
    ''' selects the server or the client path. Nothing is returned: the outcome is the set of shared
    ''' license variables, and any exception ends the method in the outer Catch, where it is logged.
    ''' </summary>
    Public Sub CheckLicenseFromDB(ServerMachineName As String)
        Try

            ' Case is ignored, so "PC01" and "pc01" both count as this machine and set
            ' blnServerVer; only one flag is assigned here, and the other keeps whatever value it
            ' already had.
            If LCase(ServerMachineName) <> LCase(Environment.MachineName) Then
                blnClientVer = True
            Else
                blnServerVer = True
            End If
            ' A failure to read the bound site key is swallowed so that the table lookup still
            ' runs; ThisMachineSiteKey then keeps its previous value, and the site-key filters
            ' below match only rows holding that value.
            Try

                ThisMachineSiteKey = LicenseKey.GetServerBoundSiteKey()

            Catch ex As Exception

            End Try


            ' Local copy used by every filter and API call below, so all branches compare against
            ' the same key.
            Dim strThisMachineSiteKey As String = ThisMachineSiteKey
            Dim SqlCmd As New SqlCommand
            Dim blnShowResponse As Boolean
            ' blnShowResponse stays True throughout, so calls that pass it show
            ' CheckOnlineLicense's result in a message box, while calls passing False or nothing
            ' stay silent.
            blnShowResponse = True
            ' The whole table is loaded into memory once; rows are then chosen with
            ' DataTable.Select filters instead of further queries.
            StrSql = "Select * from RegistrationDetails"

            ' Fill opens cnTpForms for the duration of the read when it is closed and leaves it
            ' open when it was already open.
            Dim oDa As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            Dim oDt As New DataTable
            oDa.Fill(oDt)
            ' A non-empty table means a license was stored earlier; an empty one sends control to
            ' the legacy migration in the outer Else branch.
            If oDt.Rows.Count > 0 Then
                Dim oDR As DataRow
                ' Cloud-hosted installs, and tables holding a row for one fixed user ID whose
                ' SiteKey equals the hash of that ID, skip all machine matching. Or evaluates both
                ' operands, so the Select runs even when IsDatabaseCloudHosted is already True.
                If IsDatabaseCloudHosted = True Or oDt.Select("UserID='sales@contoso.example' And SiteKey='" & TPCrypto.GetHashKey("sales@contoso.example") & "'").Length > 0 Then

                    ' The first row of the table is read here, not the row found by the Select
                    ' above; with several rows, the order returned by the query decides which
                    ' license is used.
                    oDR = oDt.Rows(0)
                    LicenseUserId = oDR.Item("UserID").ToString
                    LicenseSiteKey = oDR.Item("SiteKey").ToString
                    LicenseTPCRN = oDR.Item("TPCRN").ToString
                    LicensePWD = oDR.Item("Password").ToString
                    ' The license is decrypted only when LicenseKey is present and the stored
                    ' SiteKey equals the hash of the stored UserID; otherwise the four identity
                    ' variables above are set, but product, expiry and features keep their earlier
                    ' values.
                    If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) And LicenseSiteKey = TPCrypto.GetHashKey(LicenseUserId) Then
                        ' The stored LicenseKey has three leading characters before the Base64
                        ' ciphertext, hence Substring(3); SiteKey is the AES key and the plaintext
                        ' is LicenseDetailsV2 JSON. A non-empty value shorter than three
                        ' characters throws and ends in the outer Catch.
                        Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                        If Not IsNothing(objLic) Then
                            LicenseProductName = objLic.PN
                            LicenseFY = objLic.Ver
                            LicenseLocation = objLic.LO
                            ' A fixed location paired with the fixed user ID turns cloud hosting
                            ' on; the flag is saved both in the registry and in application
                            ' settings, so later runs enter this branch through
                            ' IsDatabaseCloudHosted alone.
                            If UCase(LicenseLocation) = "CISPLPAYROLL" And LicenseUserId = "sales@contoso.example" Then
                                SetKeyValue("Software\Contoso Labs\GalreRen Enterprize", "IsDatabaseCloudHosted", "1")
                                AddUpdateApplicationSetting("IsDatabaseCloudHosted", "1")
                                IsDatabaseCloudHosted = True
                            End If
                            ' Exp becomes the expiry date that the check below compares against
                            ' the current time.
                            LicenseValidUpto = objLic.Exp
                            ' FE carries a second, nested JSON document; when it is empty,
                            ' Features, VisibleModules and strEmployeeStrength keep whatever
                            ' earlier code assigned.
                            If Not String.IsNullOrEmpty(objLic.FE) Then
                                Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                If Not IsNothing(Features) Then
                                    VisibleModules = Features.LicenseModules
                                    strEmployeeStrength = Features.EmployeeStrength
                                End If
                            End If
                            ' Blocking is recorded in IsLicenseBlocked but does not change
                            ' LicenseType, which is set to LIC_VER next in either case.
                            IsLicenseBlocked = objLic.IsLicenseBlocked
                            IsLicenseMultiuser = objLic.IsMultiuser
                            LicenseType = License_Type.LIC_VER

                            ' Routine online check, run only when a version was decoded and the
                            ' shared blnRequireToCheckOnlineLicense flag asks for it; ShowResponse
                            ' and IsAutoRenewal keep their defaults, so only an error or exception
                            ' can open a message box.
                            If (Not String.IsNullOrEmpty(LicenseFY)) And blnRequireToCheckOnlineLicense Then
                                CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName)
                            End If
                            ' With Exp at the end of one day and the check run the next morning,
                            ' Date.Now is later and a renewal is attempted; if the routine check
                            ' above succeeded, it has already replaced LicenseValidUpto, so this
                            ' compares against the refreshed date.
                            If Date.Now > LicenseValidUpto Then
                                If (Not String.IsNullOrEmpty(LicenseFY)) Then
                                    ' Passes the server name as both the license machine and the
                                    ' site-key machine, because the license came from the
                                    ' cloud-hosted row rather than from this computer.
                                    CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName)
                                End If
                            End If
                            ' The server name is recorded as the site-key computer; the client
                            ' paths below that use this machine's key record
                            ' Environment.MachineName instead.
                            LicenseSiteKeyComputerName = ServerMachineName
                        End If
                    End If
                Else
                    ' Server path: taken when no server name is given, when its upper-cased form
                    ' equals Environment.MachineName, or when blnServerVer is set; the row must
                    ' carry this machine's bound site key in SiteKey.
                    If String.IsNullOrEmpty(ServerMachineName) Or ServerMachineName.Trim.ToUpper = Environment.MachineName Or blnServerVer Then
                        If oDt.Select("SiteKey='" & strThisMachineSiteKey & "'").Length > 0 Then

                            ' Select runs a second time to fetch the row; when several rows share
                            ' the site key, the first in table order is used.
                            oDR = oDt.Select("SiteKey='" & strThisMachineSiteKey & "'")(0)
                            LicenseUserId = oDR.Item("UserID").ToString
                            LicenseSiteKey = oDR.Item("SiteKey").ToString
                            LicenseTPCRN = oDR.Item("TPCRN").ToString
                            LicensePWD = oDR.Item("Password").ToString
                            ' Unlike the cloud-hosted branch, SiteKey is not checked against the
                            ' hash of UserID here, because the row was already chosen by SiteKey.
                            If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) Then
                                Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                If Not IsNothing(objLic) Then
                                    LicenseProductName = objLic.PN
                                    LicenseFY = objLic.Ver
                                    LicenseLocation = objLic.LO
                                    LicenseValidUpto = objLic.Exp
                                    If Not String.IsNullOrEmpty(objLic.FE) Then
                                        Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                        If Not IsNothing(Features) Then
                                            VisibleModules = Features.LicenseModules
                                            strEmployeeStrength = Features.EmployeeStrength
                                        End If
                                    End If
                                    IsLicenseBlocked = objLic.IsLicenseBlocked
                                    IsLicenseMultiuser = objLic.IsMultiuser
                                    LicenseType = License_Type.LIC_VER

                                    ' IsAutoRenewal is True on every call outside the cloud-hosted
                                    ' branch, so CheckOnlineLicense never shows an error box for
                                    ' these calls; only its success message depends on
                                    ' ShowResponse.
                                    If (Not String.IsNullOrEmpty(LicenseFY)) And blnRequireToCheckOnlineLicense Then
                                        CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, False, True)
                                    End If
                                    ' An expired license triggers a renewal that reports success
                                    ' to the user through blnShowResponse.
                                    If Date.Now > LicenseValidUpto Then
                                        If (Not String.IsNullOrEmpty(LicenseFY)) Then
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, blnShowResponse, True)
                                        End If
                                    End If
                                    LicenseSiteKeyComputerName = ServerMachineName
                                End If
                            End If

                        End If
                    ElseIf blnClientVer Then
                        ' Client path, first choice: a row whose license computer and site-key
                        ' computer are both the server, meaning the license was stored on the
                        ' server machine itself.
                        If oDt.Select("LicenseComputerName='" & ServerMachineName & "' And SiteKeyComputerName='" & ServerMachineName & "'").Length > 0 Then

                            oDR = oDt.Select("LicenseComputerName='" & ServerMachineName & "' And SiteKeyComputerName='" & ServerMachineName & "'")(0)
                            ' IsMultiuser is compared as text, so only a stored value whose text
                            ' is exactly "1" counts; the server's license is reused by this client
                            ' only in that case.
                            If oDR.Item("IsMultiuser").ToString = "1" Then
                                LicenseUserId = oDR.Item("UserID").ToString
                                LicenseSiteKey = oDR.Item("SiteKey").ToString
                                LicenseTPCRN = oDR.Item("TPCRN").ToString
                                LicensePWD = oDR.Item("Password").ToString
                                If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) Then
                                    Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                    If Not IsNothing(objLic) Then
                                        LicenseProductName = objLic.PN
                                        LicenseFY = objLic.Ver
                                        LicenseLocation = objLic.LO
                                        LicenseValidUpto = objLic.Exp
                                        If Not String.IsNullOrEmpty(objLic.FE) Then
                                            Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                            If Not IsNothing(Features) Then
                                                VisibleModules = Features.LicenseModules
                                                strEmployeeStrength = Features.EmployeeStrength
                                            End If
                                        End If
                                        IsLicenseBlocked = objLic.IsLicenseBlocked
                                        IsLicenseMultiuser = objLic.IsMultiuser
                                        LicenseType = License_Type.LIC_VER

                                        ' This shared-license path makes no routine online check;
                                        ' only an expired license triggers one, with the server
                                        ' name sent as both machine names.
                                        If Date.Now > LicenseValidUpto Then
                                            If (Not String.IsNullOrEmpty(LicenseFY)) Then
                                                CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, blnShowResponse, True)
                                            End If
                                        End If
                                        LicenseSiteKeyComputerName = ServerMachineName

                                    End If
                                End If

                            ElseIf oDt.Select("LicenseComputerName='" & ServerMachineName & "' And SiteKey='" & strThisMachineSiteKey & "'").Length > 0 Then

                                ' Reached when the server's own row exists but is not multi-user;
                                ' this client then needs its own row, recorded against the server
                                ' name and carrying this machine's site key.
                                oDR = oDt.Select("LicenseComputerName='" & ServerMachineName & "' And SiteKey='" & strThisMachineSiteKey & "'")(0)
                                LicenseUserId = oDR.Item("UserID").ToString
                                LicenseSiteKey = oDR.Item("SiteKey").ToString
                                LicenseTPCRN = oDR.Item("TPCRN").ToString
                                LicensePWD = oDR.Item("Password").ToString
                                If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) Then
                                    Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                    If Not IsNothing(objLic) Then
                                        LicenseProductName = objLic.PN
                                        LicenseFY = objLic.Ver
                                        LicenseLocation = objLic.LO
                                        LicenseValidUpto = objLic.Exp
                                        If Not String.IsNullOrEmpty(objLic.FE) Then
                                            Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                            If Not IsNothing(Features) Then
                                                VisibleModules = Features.LicenseModules
                                                strEmployeeStrength = Features.EmployeeStrength
                                            End If
                                        End If
                                        IsLicenseBlocked = objLic.IsLicenseBlocked
                                        IsLicenseMultiuser = objLic.IsMultiuser
                                        LicenseType = License_Type.LIC_VER

                                        If (Not String.IsNullOrEmpty(LicenseFY)) And blnRequireToCheckOnlineLicense Then
                                            ' The site-key machine sent here is this computer, not
                                            ' the server, so the service call and the stored row
                                            ' tie the license to this client's own key.
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, False, True)
                                        End If

                                        If Date.Now > LicenseValidUpto Then
                                            If (Not String.IsNullOrEmpty(LicenseFY)) Then
                                                CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, blnShowResponse, True)
                                            End If
                                        End If
                                        ' This client is recorded as the site-key computer,
                                        ' matching the row it was found by.
                                        LicenseSiteKeyComputerName = Environment.MachineName
                                    End If

                                End If
                            ElseIf oDt.Select("LicenseComputerName='" & ServerMachineName & "'").Length > 0 Then
                                ' Fallback when no row carries this machine's key: the row
                                ' recorded for the server is decrypted with its own SiteKey only
                                ' to learn its location, and nothing else from it is kept.
                                oDR = oDt.Select("LicenseComputerName='" & ServerMachineName & "'")(0)
                                Dim struser = oDR.Item("UserID").ToString
                                Dim strpwd = oDR.Item("Password").ToString
                                If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) Then
                                    Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), oDR.Item("SiteKey").ToString))
                                    If Not IsNothing(objLic) Then
                                        ' CheckOnlineLicense receives that row's user ID and
                                        ' password but this machine's site key, so any license it
                                        ' returns is decrypted with, and stored under, this
                                        ' machine's key.
                                        CheckOnlineLicense(struser, strpwd, strThisMachineSiteKey, objLic.LO, ServerMachineName, Environment.MachineName, blnShowResponse, True)

                                    End If

                                End If

                            End If

                        ElseIf oDt.Select("LicenseComputerName='" & ServerMachineName & "' And SiteKey='" & strThisMachineSiteKey & "'").Length > 0 Then

                            ' Reached when no server-recorded row exists at all; the lookup is the
                            ' same as in the non-multi-user case above, by server name plus this
                            ' machine's site key.
                            oDR = oDt.Select("LicenseComputerName='" & ServerMachineName & "' And SiteKey='" & strThisMachineSiteKey & "'")(0)
                            LicenseUserId = oDR.Item("UserID").ToString
                            LicenseSiteKey = oDR.Item("SiteKey").ToString
                            LicenseTPCRN = oDR.Item("TPCRN").ToString
                            LicensePWD = oDR.Item("Password").ToString
                            If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) Then
                                Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                If Not IsNothing(objLic) Then
                                    LicenseProductName = objLic.PN
                                    LicenseFY = objLic.Ver
                                    LicenseLocation = objLic.LO
                                    LicenseValidUpto = objLic.Exp
                                    If Not String.IsNullOrEmpty(objLic.FE) Then
                                        Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                        If Not IsNothing(Features) Then
                                            VisibleModules = Features.LicenseModules
                                            strEmployeeStrength = Features.EmployeeStrength
                                        End If
                                    End If
                                    IsLicenseBlocked = objLic.IsLicenseBlocked
                                    IsLicenseMultiuser = objLic.IsMultiuser
                                    LicenseType = License_Type.LIC_VER

                                    ' Unlike the matching branch above, the routine check here
                                    ' passes blnShowResponse, so a successful check shows a
                                    ' message.
                                    If (Not String.IsNullOrEmpty(LicenseFY)) And blnRequireToCheckOnlineLicense Then
                                        CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, blnShowResponse, True)
                                    End If

                                    If Date.Now > LicenseValidUpto Then
                                        If (Not String.IsNullOrEmpty(LicenseFY)) Then
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, blnShowResponse, True)
                                        End If
                                    End If
                                    ' This machine is recorded as the site-key computer, since the
                                    ' row was found by its key.
                                    LicenseSiteKeyComputerName = Environment.MachineName
                                End If

                            End If
                        ElseIf oDt.Select("LicenseComputerName='" & ServerMachineName & "'").Length > 0 Then
                            ' Same fallback as above: the user ID and password of any row recorded
                            ' for the server are combined with this machine's site key for an
                            ' online check.
                            oDR = oDt.Select("LicenseComputerName='" & ServerMachineName & "'")(0)
                            Dim struser = oDR.Item("UserID").ToString
                            Dim strpwd = oDR.Item("Password").ToString
                            If (Not String.IsNullOrEmpty(oDR.Item("LicenseKey").ToString)) Then
                                Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(oDR.Item("LicenseKey").ToString.Substring(3), oDR.Item("SiteKey").ToString))
                                If Not IsNothing(objLic) Then
                                    CheckOnlineLicense(struser, strpwd, strThisMachineSiteKey, objLic.LO, ServerMachineName, Environment.MachineName, blnShowResponse, True)

                                End If

                            End If

                        End If
                    End If
                End If

            Else
                ' Empty table on the server path. CheckOldLicense must run first, because the
                ' LicenseType and LicenseTPCRN it leaves decide whether, and with which TPCRN, the
                ' registration service is asked.
                If String.IsNullOrEmpty(ServerMachineName) Or ServerMachineName.Trim.ToUpper = Environment.MachineName Or blnServerVer Then
                    CheckOldLicense(ServerMachineName)
                    ' Only a matched legacy license, single or multi-company, goes on;
                    ' DEMO_EXPIRED, which CheckOldLicense sets before matching, ends the method
                    ' with no row written.
                    If LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Then
                        Dim resp As TxnRespWithObj(Of RegistrationDetails)
                        ' One fixed TPCRN is replaced by another and forces cloud hosting, stored
                        ' in both the registry and application settings; the request then sends a
                        ' fixed location instead of the legacy one.
                        If LicenseTPCRN = "1548951908" Then
                            LicenseTPCRN = "1512381907"
                            SetKeyValue("Software\Contoso Labs\GalreRen Enterprize", "IsDatabaseCloudHosted", "1")
                            AddUpdateApplicationSetting("IsDatabaseCloudHosted", "1")
                            IsDatabaseCloudHosted = True
                            resp = RegistrationApi.GetLicenseByTPCRN(LicenseTPCRN, strThisMachineSiteKey, "CISPLPAYROLL", ApiProductName, Environment.MachineName, IsDatabaseCloudHosted)
                        Else
                            ' Every other TPCRN is sent with the location and cloud flag that
                            ' CheckOldLicense and the earlier settings left.
                            resp = RegistrationApi.GetLicenseByTPCRN(LicenseTPCRN, strThisMachineSiteKey, LicenseLocation, ApiProductName, Environment.MachineName, IsDatabaseCloudHosted)
                        End If
                        ' And evaluates both operands; a failed or empty response leaves the state
                        ' from CheckOldLicense untouched and writes no row.
                        If resp.IsSuccess And (Not IsNothing(resp.RespObj)) Then
                            ' A DBNull field becomes an empty string; any other value is kept as
                            ' it is.
                            LicenseUserId = IIf(IsDBNull(resp.RespObj.UserId), "", resp.RespObj.UserId)
                            LicensePWD = IIf(IsDBNull(resp.RespObj.UserPassword), "", resp.RespObj.UserPassword)
                            ' The decryption key depends on hosting: cloud installs derive it from
                            ' the user ID alone, on-premise installs use this machine's bound site
                            ' key. The same value is stored as SiteKey, which is what the next
                            ' run's lookups match.
                            If IsDatabaseCloudHosted Then
                                LicenseSiteKey = TPCrypto.GetHashKey(LicenseUserId)
                            Else
                                LicenseSiteKey = strThisMachineSiteKey
                            End If
                            If Not String.IsNullOrEmpty(resp.RespObj.EncLicDetail) Then
                                ' The response value has the same three-character prefix as a
                                ' stored LicenseKey and is stored unchanged, prefix included, so
                                ' later runs strip it again.
                                Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(resp.RespObj.EncLicDetail.Substring(3), LicenseSiteKey))
                                If Not IsNothing(objLic) Then
                                    LicenseProductName = objLic.PN
                                    LicenseFY = objLic.Ver
                                    LicenseLocation = objLic.LO
                                    LicenseValidUpto = objLic.Exp
                                    If Not String.IsNullOrEmpty(objLic.FE) Then
                                        Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                        If Not IsNothing(Features) Then
                                            VisibleModules = Features.LicenseModules
                                            strEmployeeStrength = Features.EmployeeStrength
                                        End If
                                    End If
                                    IsLicenseBlocked = objLic.IsLicenseBlocked
                                    IsLicenseMultiuser = objLic.IsMultiuser
                                    LicenseType = License_Type.LIC_VER
                                    LicenseSiteKeyComputerName = Environment.MachineName
                                    ' The inserted row makes the next call to CheckLicenseFromDB
                                    ' take the stored-license branches instead of migrating again;
                                    ' LicenseComputerName is the server name from the caller and
                                    ' SiteKeyComputerName is this machine.
                                    StrSql = "Insert into [RegistrationDetails]([UserID],[Location],[Password],LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) " & " Values (@UserID,@Location,@Password,@LicenseComputerName,@SiteKeyComputerName,@TPCRN,@SiteKey,@LicenseKey,@BlockLicense,@IsMultiuser)"
                                    SqlCmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    ' If(x, "") turns Nothing into an empty string; SqlClient
                                    ' treats a parameter whose value is Nothing as not supplied,
                                    ' and the command would fail.
                                    SqlCmd.Parameters.AddWithValue("@UserID", If(LicenseUserId, ""))
                                    SqlCmd.Parameters.AddWithValue("@Location", If(LicenseLocation, ""))
                                    SqlCmd.Parameters.AddWithValue("@Password", If(LicensePWD, ""))
                                    SqlCmd.Parameters.AddWithValue("@LicenseComputerName", If(ServerMachineName, ""))
                                    SqlCmd.Parameters.AddWithValue("@SiteKeyComputerName", Environment.MachineName)
                                    SqlCmd.Parameters.AddWithValue("@TPCRN", If(LicenseTPCRN, ""))
                                    SqlCmd.Parameters.AddWithValue("@SiteKey", If(LicenseSiteKey, ""))
                                    SqlCmd.Parameters.AddWithValue("@LicenseKey", resp.RespObj.EncLicDetail)
                                    ' Booleans are written as 1 or 0; the client path later reads
                                    ' IsMultiuser back as text and accepts only "1".
                                    SqlCmd.Parameters.AddWithValue("@BlockLicense", IIf(objLic.IsLicenseBlocked, 1, 0))
                                    SqlCmd.Parameters.AddWithValue("@IsMultiuser", IIf(objLic.IsMultiuser, 1, 0))
                                    SqlCmd.ExecuteNonQuery()
                                End If

                            End If
                        End If
                    End If

                ElseIf blnClientVer Then
                    ' Client path with an empty table: CheckOldLicense still runs, but the
                    ' registration service is contacted only for the one fixed TPCRN; any other
                    ' legacy license leaves just the state CheckOldLicense set and writes no row.
                    CheckOldLicense(ServerMachineName)
                    If LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Then
                        If LicenseTPCRN = "1548951908" Then
                            LicenseTPCRN = "1512381907"
                            SetKeyValue("Software\Contoso Labs\GalreRen Enterprize", "IsDatabaseCloudHosted", "1")
                            AddUpdateApplicationSetting("IsDatabaseCloudHosted", "1")
                            IsDatabaseCloudHosted = True
                            Dim resp As TxnRespWithObj(Of RegistrationDetails) = RegistrationApi.GetLicenseByTPCRN(LicenseTPCRN, strThisMachineSiteKey, "CISPLPAYROLL", ApiProductName, Environment.MachineName, IsDatabaseCloudHosted)
                            If resp.IsSuccess And (Not IsNothing(resp.RespObj)) Then
                                LicenseUserId = IIf(IsDBNull(resp.RespObj.UserId), "", resp.RespObj.UserId)
                                LicensePWD = IIf(IsDBNull(resp.RespObj.UserPassword), "", resp.RespObj.UserPassword)
                                ' The key is the hash of the user ID unconditionally, because this
                                ' branch has just switched cloud hosting on.
                                LicenseSiteKey = TPCrypto.GetHashKey(LicenseUserId)
                                If Not String.IsNullOrEmpty(resp.RespObj.EncLicDetail) Then
                                    Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(resp.RespObj.EncLicDetail.Substring(3), LicenseSiteKey))
                                    If Not IsNothing(objLic) Then
                                        LicenseProductName = objLic.PN
                                        LicenseFY = objLic.Ver
                                        LicenseLocation = objLic.LO
                                        LicenseValidUpto = objLic.Exp
                                        If Not String.IsNullOrEmpty(objLic.FE) Then
                                            Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                                            If Not IsNothing(Features) Then
                                                VisibleModules = Features.LicenseModules
                                                strEmployeeStrength = Features.EmployeeStrength
                                            End If
                                        End If
                                        IsLicenseBlocked = objLic.IsLicenseBlocked
                                        IsLicenseMultiuser = objLic.IsMultiuser
                                        LicenseType = License_Type.LIC_VER
                                        LicenseSiteKeyComputerName = Environment.MachineName
                                        ' Same insert as the server path, so both leave a row with
                                        ' LicenseComputerName set to the server name and
                                        ' SiteKeyComputerName set to this machine.
                                        StrSql = "Insert into [RegistrationDetails]([UserID],[Location],[Password],LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) " & " Values (@UserID,@Location,@Password,@LicenseComputerName,@SiteKeyComputerName,@TPCRN,@SiteKey,@LicenseKey,@BlockLicense,@IsMultiuser)"
                                        SqlCmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                        SqlCmd.Parameters.AddWithValue("@UserID", If(LicenseUserId, ""))
                                        SqlCmd.Parameters.AddWithValue("@Location", If(LicenseLocation, ""))
                                        SqlCmd.Parameters.AddWithValue("@Password", If(LicensePWD, ""))
                                        SqlCmd.Parameters.AddWithValue("@LicenseComputerName", If(ServerMachineName, ""))
                                        SqlCmd.Parameters.AddWithValue("@SiteKeyComputerName", Environment.MachineName)
                                        SqlCmd.Parameters.AddWithValue("@TPCRN", If(LicenseTPCRN, ""))
                                        SqlCmd.Parameters.AddWithValue("@SiteKey", If(LicenseSiteKey, ""))
                                        SqlCmd.Parameters.AddWithValue("@LicenseKey", resp.RespObj.EncLicDetail)
                                        SqlCmd.Parameters.AddWithValue("@BlockLicense", IIf(objLic.IsLicenseBlocked, 1, 0))
                                        SqlCmd.Parameters.AddWithValue("@IsMultiuser", IIf(objLic.IsMultiuser, 1, 0))
                                        SqlCmd.ExecuteNonQuery()
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Nothing propagates to the caller: the message and stack trace are logged, and the
            ' license variables keep whatever was assigned before the failure.
            Dim strmsg As String = ex.Message
            LogError(ex.Message, "CheckLicenseFromDB", True)
            LogError(ex.StackTrace.ToString, "CheckLicenseFromDB", False)
        End Try

    End Sub
    ''' <summary>
    ''' Fetches the current license for a user ID from RegistrationApi and makes it both the active
    ''' license and a stored row. strSiteKey must be the key the reply can be decrypted with.
    ''' LicenseMachineName is only written to the row; strSiteKeyMachineName is also sent to the
    ''' service. ShowResponse allows message boxes, and IsAutoRenewal suppresses the error boxes.
    ''' </summary>
    Public Sub CheckOnlineLicense(strUserID As String, strPassword As String, strSiteKey As String, strLocation As String, LicenseMachineName As String, strSiteKeyMachineName As String, Optional ShowResponse As Boolean = False, Optional IsAutoRenewal As Boolean = False)
        Try
            ' The snapshot is taken before the service call and is used only to choose between
            ' update and insert.
            StrSql = "Select * from RegistrationDetails"

            Dim oDa As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            Dim oDt As New DataTable
            oDa.Fill(oDt)
            Dim SqlCmd As New SqlCommand
            Dim resp As TxnRespWithObj(Of RegistrationDetails)
            ' The reply is decrypted with strSiteKey below, so the request and the decryption use
            ' the same key.
            resp = RegistrationApi.GetLicenseByUserID(strUserID, strPassword, strSiteKey, strLocation, ApiProductName, False, strSiteKeyMachineName)
            If resp.IsSuccess And (Not IsNothing(resp.RespObj)) Then
                ' The identity variables change on any successful reply, even one without license
                ' detail; the password kept is the one sent, not one from the reply.
                LicenseUserId = resp.RespObj.UserId
                LicensePWD = strPassword
                LicenseSiteKey = strSiteKey
                Dim IsLicenseChanged As Boolean = False
                If Not String.IsNullOrEmpty(resp.RespObj.EncLicDetail) Then
                    ' Same format as a stored LicenseKey: three leading characters, then Base64
                    ' AES ciphertext keyed by the site key, holding LicenseDetailsV2 JSON.
                    Dim objLic As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(resp.RespObj.EncLicDetail.Substring(3), strSiteKey))
                    If Not IsNothing(objLic) Then
                        LicenseProductName = objLic.PN
                        LicenseFY = objLic.Ver
                        If LicenseFY <> objLic.Ver Then
                            IsLicenseChanged = True
                        End If
                        LicenseLocation = objLic.LO
                        ' An empty FE leaves the module and employee-strength values from earlier
                        ' lookups in place.
                        If Not String.IsNullOrEmpty(objLic.FE) Then
                            Features = JsonConvert.DeserializeObject(Of EnterPrizeLicenseFeatures)(objLic.FE)
                            If Not IsNothing(Features) Then
                                VisibleModules = Features.LicenseModules
                                strEmployeeStrength = Features.EmployeeStrength
                            End If
                        End If
                        IsLicenseBlocked = objLic.IsLicenseBlocked
                        IsLicenseMultiuser = objLic.IsMultiuser
                        LicenseValidUpto = objLic.Exp
                        LicenseType = License_Type.LIC_VER
                        ' The site-key machine passed in becomes LicenseSiteKeyComputerName, so
                        ' each caller decides whether the server or this client is recorded.
                        LicenseSiteKeyComputerName = strSiteKeyMachineName
                        ' The row is keyed by UserID, Location and SiteKey, with Location taken
                        ' from the decrypted license rather than strLocation; if the service
                        ' returns a location different from the stored one, a second row is
                        ' inserted and the old one stays.
                        If oDt.Select("UserID ='" & LicenseUserId & "' And Location='" & LicenseLocation & "' And SiteKey='" & LicenseSiteKey & "'").Length > 0 Then
                            ' The update refreshes machine names, the license value and the block
                            ' and multi-user flags, but leaves Password and TPCRN as stored.
                            StrSql = "Update [RegistrationDetails] Set LicenseComputerName =@LicenseComputerName," &
                            " SiteKeyComputerName=@SiteKeyComputerName," &
                            " LicenseKey=@LicenseKey," &
                            " BlockLicense=@BlockLicense," &
                            " IsMultiuser =@IsMultiuser" &
                            " Where UserID =@UserID And Location=@Location And SiteKey=@SiteKey"
                        Else
                            ' The insert takes TPCRN from the shared LicenseTPCRN, not from a
                            ' parameter, so it carries whatever the last lookup left there.
                            StrSql = "Insert into [RegistrationDetails]([UserID],[Location],[Password],LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) " & " Values (@UserID,@Location,@Password,@LicenseComputerName,@SiteKeyComputerName,@TPCRN,@SiteKey,@LicenseKey,@BlockLicense,@IsMultiuser)"
                        End If
                        ' Parameters are shared by both statements; SQL Server ignores the ones
                        ' the update does not reference.
                        SqlCmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        SqlCmd.Parameters.AddWithValue("@UserID", If(LicenseUserId, ""))
                        SqlCmd.Parameters.AddWithValue("@Location", If(LicenseLocation, ""))
                        SqlCmd.Parameters.AddWithValue("@Password", If(LicensePWD, ""))
                        SqlCmd.Parameters.AddWithValue("@LicenseComputerName", If(LicenseMachineName, ""))
                        SqlCmd.Parameters.AddWithValue("@SiteKeyComputerName", If(strSiteKeyMachineName, ""))
                        SqlCmd.Parameters.AddWithValue("@TPCRN", If(LicenseTPCRN, ""))
                        SqlCmd.Parameters.AddWithValue("@SiteKey", If(LicenseSiteKey, ""))
                        SqlCmd.Parameters.AddWithValue("@LicenseKey", resp.RespObj.EncLicDetail)
                        SqlCmd.Parameters.AddWithValue("@BlockLicense", IIf(objLic.IsLicenseBlocked, 1, 0))
                        SqlCmd.Parameters.AddWithValue("@IsMultiuser", IIf(objLic.IsMultiuser, 1, 0))
                        SqlCmd.ExecuteNonQuery()
                        ' Records the current date as dd-MMM-yyyy text under the LLCD value of a
                        ' registry key, only after the row has been written.
                        SetKeyValue("Software\Contoso Labs\GalreRen Digital Signer", "LLCD", DateTime.Now.ToString("dd-MMM-yyyy"))
                    End If

                End If
                ' ShowResponse alone decides whether a message appears; after any successful reply
                ' it is shown even when no license detail was decoded, and it then reports
                ' whatever LicenseFY held before.
                If IsLicenseChanged And ShowResponse Then
                    MsgBox("Dear Valued Client Your License Updated for F.Y." & LicenseFY)
                ElseIf ShowResponse Then
                    MsgBox("Dear Valued Client Your License Activated for F.Y." & LicenseFY)
                End If
            Else
                ' Service failures show the error code and outcome only for interactive calls;
                ' automatic renewals stay silent and leave the previous license state in place.
                If ShowResponse And (Not IsAutoRenewal) Then
                    MsgBox(resp.ErrorCode & " - " & resp.TxnOutcome)
                End If
            End If
        Catch ex As Exception
            Dim strmsg As String = ex.Message
            ' Exceptions are shown under the same condition as service errors and are logged in
            ' every case.
            If ShowResponse And (Not IsAutoRenewal) Then
                MsgBox(ex.Message)
            End If
            LogError(ex.Message, "LicenseTool : CheckOnlineLicense", True)
            LogError(ex.StackTrace.ToString, "LicenseTool : CheckOnlineLicense", False)

        End Try
    End Sub

    ''' <summary>
    ''' Reads the legacy LicenseDetails table and fills the shared license variables when an entry
    ''' of the value GetMACAddress returns equals an entry of a row's comma-separated site key list.
    ''' It first sets LicenseType to DEMO_EXPIRED and clears the stored key, employee strength and
    ''' renewal text, so a run without a match leaves the install unlicensed.
    ''' </summary>
    Public Sub CheckOldLicense(strSitekeyServerName As String)
        Try

            Dim MacAddress As String
            Dim SiteKey As Object
            Dim GetMacBL As New CIGetMAC.GetMacClass


            Dim SqlCmd As New SqlCommand
            Dim StrTemp As String
            Dim ProductName As String
            Dim FoundRecord As Boolean

            LicenseType = License_Type.DEMO_EXPIRED
            strStoredSiteKey = ""
            strEmployeeStrength = ""
            RenewalDue = ""

            ' Compared without regard to case against SystemInformation.ComputerName; the third
            ' argument is False for this machine and True for a separate site key server.
            If UCase(strSitekeyServerName) = UCase(SystemInformation.ComputerName) Then
                MacAddress = GetMacBL.GetMACAddress(strSitekeyServerName, strStoredSiteKey, False)
            Else
                MacAddress = GetMacBL.GetMACAddress(strSitekeyServerName, strStoredSiteKey, True)
            End If

            ' A result containing "error" opens a Retry/Cancel box; each Retry queries again with
            ' True as the third argument, and the box reappears after every retry whatever its
            ' result, so the loop ends only when the user clicks Cancel.
            If InStr(MacAddress, "error") <> 0 Then

                Do While MsgBox("Failed to connect to Site Key Server. Click Cancel to check Site Key Server PC Name.", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Information) = MsgBoxResult.Retry
                    MacAddress = GetMacBL.GetMACAddress(strSitekeyServerName, strStoredSiteKey, True)
                Loop
            End If

            ' After Cancel, a result that still contains "error" ends the method with LicenseType
            ' left at DEMO_EXPIRED.
            If InStr(MacAddress, "error") <> 0 Then
                Exit Sub
            End If

            ' The executing assembly's name picks the product family: any name other than the
            ' fixed one reads the payroll rows below, and that exact name reads the enterprise
            ' rows in the Else branch.
            If System.Reflection.Assembly.GetExecutingAssembly.GetName.Name <> "GalreRen EnterPrize" Then

                ' SQL narrows the rows by the encrypted product-name prefix; the code then matches
                ' each row again on its full decrypted name.
                StrSql = "Select * From LicenseDetails Where ProductName Like '" & EncryptString("GalreRen Payroll") & "%'"


                ' The command and reader are shared variables, so the reader must be closed before
                ' the connection runs anything else.
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                LicenseFY = ""
                Do While sqlReaderTPForms.Read()
                    Dim strLicense As String
                    Dim arrLicenseName As Object
                    Dim arrStoredSiteKey As Object

                    ' A row whose decrypted name matches none of the listed names falls through
                    ' the Select Case and is skipped.
                    strLicense = Trim(DecryptString(sqlReaderTPForms!ProductName))


                    ' Each case sets the same fields: LAN names give LIC_VER, WAN names give
                    ' LIC_MULTICO_VER, and the attendance variants also set blnAttendanceModule.
                    Select Case Trim(strLicense)
                        Case "GalreRen Payroll LAN (F.Y. 2009-2010)", "GalreRen Payroll LAN (F.Y. 2010-2011)"

                            ' Nine characters from a fixed offset of the trimmed decrypted name
                            ' become LicenseFY; this happens before the site keys are compared, so
                            ' an unmatched row still leaves its value.
                            LicenseFY = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(25, 9)
                            ' A DBNull SiteKey becomes the text "Not Available", which is then
                            ' split and compared like any other key list.
                            strStoredSiteKey  = IIf(IsDBNull(sqlReaderTPForms!SiteKey) = True, "Not Available", DecryptString(sqlReaderTPForms!SiteKey))
                            RenewalDue = IIf(IsDBNull(sqlReaderTPForms!RenewalDue) = True, "", sqlReaderTPForms!RenewalDue)
                            ' RenewalDue is stored encrypted; DateValue parses the decrypted text,
                            ' and text it cannot parse throws into the Catch, which logs it and
                            ' leaves LicenseType at DEMO_EXPIRED.
                            LicenseValidUpto = DateValue(DecryptString(RenewalDue))


                            ' Both sides are comma-separated lists: for a GetMACAddress result "A,
                            ' B" and a stored key "B", the pair (B, B) matches after trimming.
                            arrLicenseName = Split(MacAddress, ",")
                            arrStoredSiteKey = Split(strStoredSiteKey, ",")

                            Dim noOfLicense, noofStoredSiteKey As Int16
                            Dim J, i As Int16

                            ' GetNoOfSiteKey returns at most 11, so only the first 11 entries of
                            ' either list are compared.
                            noOfLicense = GetNoOfSiteKey(arrLicenseName)
                            noofStoredSiteKey = GetNoOfSiteKey(arrStoredSiteKey)


                            For J = 0 To noOfLicense - 1
                                For i = 0 To noofStoredSiteKey - 1
                                    strStoredSiteKey = Trim(arrStoredSiteKey(i))
                                    MacAddress = Trim(arrLicenseName(J))
                                    ' The first equal pair wins: the license fields are read from
                                    ' the current row, the reader is closed, and the method
                                    ' returns at once, so later rows are never examined.
                                    If MacAddress = strStoredSiteKey Then
                                        LicenseType = License_Type.LIC_VER
                                        blnPayRollModule = True
                                        ' TPCRN and Location are decrypted, and DBNull becomes
                                        ' "Not Available" for both; EmployeeStrength and
                                        ' VisibleModules decrypt an empty string instead.
                                        LicenseTPCRN = IIf(IsDBNull(sqlReaderTPForms!TPCRN) = True, "Not Available", DecryptString(sqlReaderTPForms!TPCRN))
                                        strLocation = IIf(IsDBNull(sqlReaderTPForms!Location) = True, "Not Available", DecryptString(sqlReaderTPForms!Location))
                                        LicenseLocation = strLocation
                                        strEmployeeStrength = DecryptString(IIf(IsDBNull(sqlReaderTPForms!EmployeeStrength) = True, "", sqlReaderTPForms!EmployeeStrength))
                                        VisibleModules = DecryptString(IIf(IsDBNull(sqlReaderTPForms!VisibleModules) = True, "", sqlReaderTPForms!VisibleModules))
                                        sqlReaderTPForms.Close()
                                        Exit Sub
                                    End If
                                Next i
                            Next J

                        ' WAN rows differ from the LAN case only in setting LIC_MULTICO_VER.
                        Case "GalreRen Payroll WAN (F.Y. 2009-2010)", "GalreRen Payroll WAN (F.Y. 2010-2011)"

                            LicenseFY = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(25, 9)
                            strStoredSiteKey = IIf(IsDBNull(sqlReaderTPForms!SiteKey) = True, "Not Available", DecryptString(sqlReaderTPForms!SiteKey))
                            RenewalDue = IIf(IsDBNull(sqlReaderTPForms!RenewalDue) = True, "", sqlReaderTPForms!RenewalDue)
                            LicenseValidUpto = DateValue(DecryptString(RenewalDue))

                            arrLicenseName = Split(MacAddress, ",")
                            arrStoredSiteKey = Split(strStoredSiteKey, ",")

                            Dim noOfLicense, noofStoredSiteKey As Int16
                            Dim J, i As Int16
                            noOfLicense = GetNoOfSiteKey(arrLicenseName)
                            noofStoredSiteKey = GetNoOfSiteKey(arrStoredSiteKey)

                            For J = 0 To noOfLicense - 1
                                For i = 0 To noofStoredSiteKey - 1
                                    strStoredSiteKey = Trim(arrStoredSiteKey(i))
                                    MacAddress = Trim(arrLicenseName(J))
                                    If MacAddress = strStoredSiteKey Then
                                        LicenseType = License_Type.LIC_MULTICO_VER
                                        blnPayRollModule = True
                                        LicenseTPCRN = IIf(IsDBNull(sqlReaderTPForms!TPCRN) = True, "Not Available", DecryptString(sqlReaderTPForms!TPCRN))
                                        strLocation = IIf(IsDBNull(sqlReaderTPForms!Location) = True, "Not Available", DecryptString(sqlReaderTPForms!Location))
                                        LicenseLocation = strLocation
                                        strEmployeeStrength = DecryptString(IIf(IsDBNull(sqlReaderTPForms!EmployeeStrength) = True, "", sqlReaderTPForms!EmployeeStrength))
                                        VisibleModules = DecryptString(IIf(IsDBNull(sqlReaderTPForms!VisibleModules) = True, "", sqlReaderTPForms!VisibleModules))
                                        sqlReaderTPForms.Close()
                                        Exit Sub
                                    End If
                                Next i
                            Next J
                        ' The attendance names are longer, so LicenseFY is taken from offset 41
                        ' instead of 25; a match also turns on the attendance module.
                        Case "GalreRen Payroll with Attendance LAN (F.Y. 2009-2010)", "GalreRen Payroll with Attendance LAN (F.Y. 2010-2011)"

                            LicenseFY = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(41, 9)
                            strStoredSiteKey = IIf(IsDBNull(sqlReaderTPForms!SiteKey) = True, "Not Available", DecryptString(sqlReaderTPForms!SiteKey))
                            RenewalDue = IIf(IsDBNull(sqlReaderTPForms!RenewalDue) = True, "", sqlReaderTPForms!RenewalDue)
                            LicenseValidUpto = DateValue(DecryptString(RenewalDue))

                            arrLicenseName = Split(MacAddress, ",")
                            arrStoredSiteKey = Split(strStoredSiteKey, ",")

                            Dim noOfLicense, noofStoredSiteKey As Int16
                            Dim J, i As Int16
                            noOfLicense = GetNoOfSiteKey(arrLicenseName)
                            noofStoredSiteKey = GetNoOfSiteKey(arrStoredSiteKey)

                            For J = 0 To noOfLicense - 1
                                For i = 0 To noofStoredSiteKey - 1
                                    strStoredSiteKey = Trim(arrStoredSiteKey(i))
                                    MacAddress = Trim(arrLicenseName(J))
                                    If MacAddress = strStoredSiteKey Then
                                        LicenseType = License_Type.LIC_VER
                                        blnPayRollModule = True
                                        blnAttendanceModule = True
                                        LicenseTPCRN = IIf(IsDBNull(sqlReaderTPForms!TPCRN) = True, "Not Available", DecryptString(sqlReaderTPForms!TPCRN))
                                        strLocation = IIf(IsDBNull(sqlReaderTPForms!Location) = True, "Not Available", DecryptString(sqlReaderTPForms!Location))
                                        LicenseLocation = strLocation
                                        strEmployeeStrength = DecryptString(IIf(IsDBNull(sqlReaderTPForms!EmployeeStrength) = True, "", sqlReaderTPForms!EmployeeStrength))
                                        VisibleModules = DecryptString(IIf(IsDBNull(sqlReaderTPForms!VisibleModules) = True, "", sqlReaderTPForms!VisibleModules))
                                        sqlReaderTPForms.Close()
                                        Exit Sub
                                    End If
                                Next i
                            Next J

                        ' Attendance WAN rows repeat the attendance LAN case with LIC_MULTICO_VER.
                        Case "GalreRen Payroll with Attendance WAN (F.Y. 2009-2010)", "GalreRen Payroll with Attendance WAN (F.Y. 2010-2011)"

                            LicenseFY = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(41, 9)
                            strStoredSiteKey = IIf(IsDBNull(sqlReaderTPForms!SiteKey) = True, "Not Available", DecryptString(sqlReaderTPForms!SiteKey))
                            RenewalDue = IIf(IsDBNull(sqlReaderTPForms!RenewalDue) = True, "", sqlReaderTPForms!RenewalDue)
                            LicenseValidUpto = DateValue(DecryptString(RenewalDue))

                            arrLicenseName = Split(MacAddress, ",")
                            arrStoredSiteKey = Split(strStoredSiteKey, ",")

                            Dim noOfLicense, noofStoredSiteKey As Int16
                            Dim J, i As Int16
                            noOfLicense = GetNoOfSiteKey(arrLicenseName)
                            noofStoredSiteKey = GetNoOfSiteKey(arrStoredSiteKey)

                            For J = 0 To noOfLicense - 1
                                For i = 0 To noofStoredSiteKey - 1
                                    strStoredSiteKey = Trim(arrStoredSiteKey(i))
                                    MacAddress = Trim(arrLicenseName(J))
                                    If MacAddress = strStoredSiteKey Then
                                        LicenseType = License_Type.LIC_MULTICO_VER
                                        blnPayRollModule = True
                                        blnAttendanceModule = True
                                        LicenseTPCRN = IIf(IsDBNull(sqlReaderTPForms!TPCRN) = True, "Not Available", DecryptString(sqlReaderTPForms!TPCRN))
                                        strLocation = IIf(IsDBNull(sqlReaderTPForms!Location) = True, "Not Available", DecryptString(sqlReaderTPForms!Location))
                                        LicenseLocation = strLocation
                                        strEmployeeStrength = DecryptString(IIf(IsDBNull(sqlReaderTPForms!EmployeeStrength) = True, "", sqlReaderTPForms!EmployeeStrength))
                                        VisibleModules = DecryptString(IIf(IsDBNull(sqlReaderTPForms!VisibleModules) = True, "", sqlReaderTPForms!VisibleModules))
                                        sqlReaderTPForms.Close()
                                        Exit Sub
                                    End If
                                Next i
                            Next J

                    End Select
                Loop

                ' Reached only when no row matched; an open SqlDataReader blocks other commands on
                ' the same connection unless multiple active result sets are enabled.
                sqlReaderTPForms.Close()
            Else
                ' Enterprise family: same scan, but the product is identified by the first 21
                ' characters of the decrypted name, and the version and expiry are read only after
                ' a key matches.
                StrSql = "Select * From LicenseDetails Where ProductName Like '" & EncryptString("GalreRen Enterprize") & "%'"

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                LicenseFY = ""
                Do While sqlReaderTPForms.Read()
                    Dim strLicense As String
                    Dim arrLicenseName As Object
                    Dim arrStoredSiteKey As Object
                    Dim strIITMAP As String

                    ' Substring(0, 21) throws for a decrypted name shorter than 21 characters,
                    ' which ends the scan in the Catch.
                    ProductName = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(0, 21)
                    Select Case ProductName
                        Case "GalreRen Enterprize LAN"
                            strStoredSiteKey = IIf(IsDBNull(sqlReaderTPForms!SiteKey) = True, "Not Available", DecryptString(sqlReaderTPForms!SiteKey))
                            arrLicenseName = Split(MacAddress, ",")
                            arrStoredSiteKey = Split(strStoredSiteKey, ",")

                            Dim noOfLicense, noofStoredSiteKey As Int16
                            Dim J, i As Int16
                            noOfLicense = GetNoOfSiteKey(arrLicenseName)
                            noofStoredSiteKey = GetNoOfSiteKey(arrStoredSiteKey)

                            For J = 0 To noOfLicense - 1
                                For i = 0 To noofStoredSiteKey - 1
                                    strStoredSiteKey = Trim(arrStoredSiteKey(i))
                                    MacAddress = Trim(arrLicenseName(J))
                                    If MacAddress = strStoredSiteKey Then
                                        ' LicenseFY comes from offset 28, and the last six
                                        ' characters of the name carry one module flag each.
                                        LicenseFY = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(28, 9)
                                        strIITMAP = Right(Trim(DecryptString(sqlReaderTPForms!ProductName)), 6)

                                        RenewalDue = IIf(IsDBNull(sqlReaderTPForms!RenewalDue) = True, "", sqlReaderTPForms!RenewalDue)
                                        ' Expiry is decrypted and parsed only for the matching
                                        ' row, unlike the payroll cases, which parse it for every
                                        ' listed row.
                                        LicenseValidUpto = DateValue(DecryptString(RenewalDue))

                                        LicenseType = License_Type.LIC_VER

                                        ' Each of the six positions is checked for one letter: a
                                        ' suffix "ITPASS" enables all six modules, and "I-P---"
                                        ' enables only income tax and payroll. This method only
                                        ' ever sets these flags to True, so modules enabled
                                        ' earlier stay enabled.
                                        If strIITMAP <> "" Then
                                            If strIITMAP.Substring(0, 1) = "I" Then
                                                blnIncomeTaxModule = True
                                            End If

                                            If strIITMAP.Substring(1, 1) = "T" Then
                                                blnTDSCorporateModule = True
                                            End If

                                            If strIITMAP.Substring(2, 1) = "P" Then
                                                blnPayRollModule = True
                                            End If

                                            If strIITMAP.Substring(3, 1) = "A" Then
                                                blnAttendanceModule = True
                                            End If

                                            If strIITMAP.Substring(4, 1) = "S" Then
                                                blnSalaryTDSModule = True
                                            End If

                                            If strIITMAP.Substring(5, 1) = "S" Then
                                                blnServiceTaxModule = True
                                            End If

                                        End If

                                        ' The remaining fields are read exactly as in the payroll
                                        ' cases, with "Not Available" for a DBNull TPCRN or
                                        ' Location.
                                        LicenseTPCRN = IIf(IsDBNull(sqlReaderTPForms!TPCRN) = True, "Not Available", DecryptString(sqlReaderTPForms!TPCRN))
                                        strLocation = IIf(IsDBNull(sqlReaderTPForms!Location) = True, "Not Available", DecryptString(sqlReaderTPForms!Location))
                                        LicenseLocation = strLocation
                                        strEmployeeStrength = DecryptString(IIf(IsDBNull(sqlReaderTPForms!EmployeeStrength) = True, "", sqlReaderTPForms!EmployeeStrength))
                                        VisibleModules = DecryptString(IIf(IsDBNull(sqlReaderTPForms!VisibleModules) = True, "", sqlReaderTPForms!VisibleModules))
                                        sqlReaderTPForms.Close()
                                        Exit Sub
                                    End If
                                Next i
                            Next J

                        ' WAN rows set LIC_MULTICO_VER; everything else matches the LAN case.
                        Case "GalreRen Enterprize WAN"

                            strStoredSiteKey = IIf(IsDBNull(sqlReaderTPForms!SiteKey) = True, "Not Available", DecryptString(sqlReaderTPForms!SiteKey))
                            arrLicenseName = Split(MacAddress, ",")
                            arrStoredSiteKey = Split(strStoredSiteKey, ",")

                            Dim noOfLicense, noofStoredSiteKey As Int16
                            Dim J, i As Int16
                            noOfLicense = GetNoOfSiteKey(arrLicenseName)
                            noofStoredSiteKey = GetNoOfSiteKey(arrStoredSiteKey)

                            For J = 0 To noOfLicense - 1
                                For i = 0 To noofStoredSiteKey - 1
                                    strStoredSiteKey = Trim(arrStoredSiteKey(i))
                                    MacAddress = Trim(arrLicenseName(J))
                                    If MacAddress = strStoredSiteKey Then
                                        LicenseFY = Trim(DecryptString(sqlReaderTPForms!ProductName)).Substring(28, 9)
                                        strIITMAP = Right(Trim(DecryptString(sqlReaderTPForms!ProductName)), 6)

                                        RenewalDue = IIf(IsDBNull(sqlReaderTPForms!RenewalDue) = True, "", sqlReaderTPForms!RenewalDue)
                                        LicenseValidUpto = DateValue(DecryptString(RenewalDue))
                                        LicenseType = License_Type.LIC_MULTICO_VER
                                        If strIITMAP <> "" Then
                                            If strIITMAP.Substring(0, 1) = "I" Then
                                                blnIncomeTaxModule = True
                                            End If

                                            If strIITMAP.Substring(1, 1) = "T" Then
                                                blnTDSCorporateModule = True
                                            End If

                                            If strIITMAP.Substring(2, 1) = "P" Then
                                                blnPayRollModule = True
                                            End If

                                            If strIITMAP.Substring(3, 1) = "A" Then
                                                blnAttendanceModule = True
                                            End If

                                            If strIITMAP.Substring(4, 1) = "S" Then
                                                blnSalaryTDSModule = True
                                            End If

                                            If strIITMAP.Substring(5, 1) = "S" Then
                                                blnServiceTaxModule = True
                                            End If
                                        End If
                                        LicenseTPCRN = IIf(IsDBNull(sqlReaderTPForms!TPCRN) = True, "Not Available", DecryptString(sqlReaderTPForms!TPCRN))
                                        strLocation = IIf(IsDBNull(sqlReaderTPForms!Location) = True, "Not Available", DecryptString(sqlReaderTPForms!Location))
                                        LicenseLocation = strLocation
                                        strEmployeeStrength = DecryptString(IIf(IsDBNull(sqlReaderTPForms!EmployeeStrength) = True, "", sqlReaderTPForms!EmployeeStrength))
                                        VisibleModules = DecryptString(IIf(IsDBNull(sqlReaderTPForms!VisibleModules) = True, "", sqlReaderTPForms!VisibleModules))
                                        sqlReaderTPForms.Close()
                                        Exit Sub
                                    End If
                                Next i
                            Next J

                    End Select
                Loop

                ' Closed after the last row when no key matched, which leaves LicenseType at
                ' DEMO_EXPIRED.
                sqlReaderTPForms.Close()
            End If

        Catch ex As Exception
            ' Any exception ends the scan; the variables keep the values assigned so far, starting
            ' from DEMO_EXPIRED.
            LogError(ex.Message, "LicenseTool - CheckOldLicense", True)
            LogError(ex.StackTrace.ToString, "LicenseTool - CheckOldLicense", True)
        End Try

    End Sub
    ''' <summary>
    ''' Counts the elements of SiteKey by indexing positions 0 to 10 until one fails; On Error then
    ''' jumps to GetData, and the failing index is returned. A three-element array succeeds for 0 to
    ''' 2, raises at 3, and returns 3. With eleven or more elements the loop completes, leaves i at
    ''' 11, and returns 11.
    ''' </summary>
    Private Function GetNoOfSiteKey(SiteKey) As Integer
        Dim i, NoOfKeys As Integer
        On Error GoTo GetData
        For i = 0 To 10
            ' Late-bound indexing of the untyped parameter; an index past the end raises an error
            ' that On Error turns into the jump to GetData.
            Dim t = SiteKey(i)
            NoOfKeys = NoOfKeys + 1
            NoOfKeys = i
        Next

' Shared exit for both the error jump and the normal end of the loop; i holds the count in both
' cases.
GetData:
        GetNoOfSiteKey = i

    End Function
End Class
