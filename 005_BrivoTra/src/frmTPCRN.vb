Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

''' <summary>
''' A Windows Forms dialog. DefInstance hands callers one shared instance, and the Reactivate and
''' Cancel buttons both end by closing it.
''' </summary>
Friend Class frmTPCRN
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
    ''' <summary>
    ''' The single instance that DefInstance returns. The getter replaces it with a new form once
    ''' this one has been disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTPCRN
    ''' <summary>
    ''' True only while the getter below is running the constructor for a new shared instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates the form lazily on first read, and again whenever the stored one has been disposed,
    ''' so a read never returns a disposed form. Because the Reactivate handler always calls
    ''' Me.Close, a later read can build a fresh form. The setter stores whatever form it is given,
    ''' with no check.
    ''' </summary>
    Public Shared Property DefInstance() As frmTPCRN
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTPCRN()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTPCRN)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Closes the dialog without running any query, so no table and no license flag is changed.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts the elements of an array by reading indexes 0 to 10 until one fails. On Error jumps
    ''' to L0 with i still holding the index that failed, and that index equals the element count.
    ''' Example: Split("A,B,C", ",") fails at index 3 and returns 3. An array with 11 or more
    ''' elements never fails, so the loop finishes with i at 11. Keys past the eleventh are
    ''' therefore never compared.
    ''' </summary>
    Private Function GetNoOfSiteKey(ByVal SiteKey As Object) As Short
        On Error GoTo L0
        Dim i As Integer
        Dim strKey As String
        ' Each read only tests whether the index exists; the value put in strKey is never used.
        For i = 0 To 10
            strKey = SiteKey(i)
        Next i
' Reached either through the error jump, with i at the first missing index, or by falling out of
' the loop, with i at 11.
L0:     GetNoOfSiteKey = i
    End Function

    ''' <summary>
    ''' Runs the reactivation. First it looks for a local LicenseDetails row for the chosen
    ''' location. If one exists, the update path checks the password, matches the server's
    ''' comma-separated site keys against the stored ones, and updates both the server and local
    ''' rows for each match. If none exists, the insert path checks the password, accepts an empty
    ''' or identical server site key, updates the server row, and inserts a local row with a renewal
    ''' date. Both paths classify the product name into LicenseType and module flags. The update
    ''' path also rebuilds the local feature table.
    ''' </summary>
    Private Sub cmdReactivate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReactivate.Click
        Dim strSelectQuery As String
        Dim objDatareader As SqlClient.SqlDataReader
        Dim sqlDAGetDetails As SqlClient.SqlDataAdapter
        Dim sqlCmdGetDetails As SqlClient.SqlCommand
        Dim sqlCn As SqlClient.SqlConnection
        Dim blnVerification As Boolean
        Dim blnLicenseStatus As Boolean
        Dim strAddNew As String
        Dim intAttempt As Short
        Dim i As Short
        Dim dsFeature As DataSet
        Dim str As String
        Dim strModule As String

        Try

            ' This server connection is opened here and closed in Finally. The handler also runs
            ' commands on cnTpForms but never opens it, and SqlCommand throws on a closed
            ' connection, so cnTpForms must already be open before this button is pressed.
            sqlCn = New SqlClient.SqlConnection(BrivoTra.TPFormMain.strCnTaxPorIconnect)
            sqlCn.Open()
            ' SurrenderCycleNo comes from the local row and appears only in failure messages, as
            ' DBACN. FLAActivationNo comes from the server row; it appears as FLACN and is the
            ' base of the new cycle number written locally.
            Dim SurrenderCycleNo As Int16 = 0
            Dim FLAActivationNo As Int16 = 0

            ' Index 0 is the placeholder that LoadLocation adds, so only a real location triggers
            ' the local lookup. With the placeholder, blnVerification stays False and the insert
            ' path runs, and that path then stops at its own placeholder check.
            If cboLocation.SelectedIndex > 0 Then
                strSelectQuery = "Select * From LicenseDetails Where TPCRN = @TPCRN And Location Like @Location"
                sqlCmdTPForms = New SqlClient.SqlCommand(strSelectQuery, cnTpForms)
                ' Both match values pass through EncryptString, because the LicenseDetails columns
                ' are compared in that form. Like treats the parameter as a pattern, so any % or _
                ' in the resulting value would act as a wildcard.
                sqlCmdTPForms.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = BrivoTra.TPFormMain.EncryptString(txtTPCRN.Text)
                sqlCmdTPForms.Parameters.Add("@Location", SqlDbType.NVarChar).Value = BrivoTra.TPFormMain.EncryptString(cboLocation.Text)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                ' Only the first matching row is read. Whether one exists is the only thing that
                ' chooses the update path over the insert path.
                If sqlReaderTPForms.Read Then
                    blnVerification = True
                    ' Val reads leading digits only, so text that does not start with a number
                    ' gives 0. The value is used only in the failure messages.
                    SurrenderCycleNo = Val(BrivoTra.TPFormMain.DecryptString(sqlReaderTPForms("ActivationCycleNo")))
                End If
                ' The reader is closed before any other command runs on cnTpForms, because a
                ' SqlConnection without multiple active result sets allows just one open reader at
                ' a time.
                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing
            End If

            ' Update path: the local row already exists, so site keys are matched as lists and the
            ' existing rows are updated rather than inserted.
            If blnVerification Then

                intAttempt = 0
                sqlCmdGetDetails = Nothing

                ' The password comes from the server ClientInfo table and is compared below with
                ' the text box as it stands, without trimming.
                strSelectQuery = "Select Password from taxpro.[ClientInfo] Where TPCRN = @TPCRN"
                sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                ' Only this lookup trims the TPCRN text. The later product queries and updates
                ' pass it as typed, so surrounding spaces can make them find no row.
                sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Trim(Me.txtTPCRN.Text)

                objDatareader = sqlCmdGetDetails.ExecuteReader
                ' When no ClientInfo row exists, this path shows no message. The handler falls
                ' through to Finally, which closes the form.
                If objDatareader.Read() Then
                    If Me.txtPassword.Text = objDatareader.Item("Password") Then
                        If cboLocation.SelectedIndex = 0 Then
                            'If location is not selected by user
                            MsgBox("Please select the Location from", MsgBoxStyle.Information)
                        Else
                            ' The server reader has to be closed before the next ExecuteReader on
                            ' sqlCn.
                            If Not objDatareader.IsClosed Then
                                objDatareader.Close()
                            End If
                            sqlCmdGetDetails = Nothing

                            ' The TPCRN is matched only if the executing assembly's name equals
                            ' one specific literal; then the query uses the enterprise-prefixed
                            ' product names. Any other assembly name selects the payroll-prefixed
                            ' names. The same test recurs throughout the handler, and the branches
                            ' must stay in step.
                            If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                strSelectQuery = "Select ActivationCycleNo, SiteKey,ProductName,VisibleModules,EmployeeStrength From taxpro.[Client Product Info] " & _
                                                " Where TPCRN = @TPCRN " & _
                                                " And LocationCode = @LocationCode " & _
                                                " And ProductName Like 'TaxPro Payroll%'"
                            Else
                                strSelectQuery = "Select ActivationCycleNo, SiteKey,ProductName,VisibleModules,EmployeeStrength From taxpro.[Client Product Info] " & _
                                                      " Where TPCRN = @TPCRN " & _
                                                      " And LocationCode = @LocationCode " & _
                                                      " And ProductName Like 'TaxPro Enterprize%'"
                            End If

                            sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                            ' Unlike the password lookup, the TPCRN is passed here untrimmed, and
                            ' the location is the combo's displayed text.
                            sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
                            sqlCmdGetDetails.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = Me.cboLocation.Text


                            Dim strSiteKey As String = ""

                            objDatareader = sqlCmdGetDetails.ExecuteReader

                            ' If no product row exists, strSiteKey stays "" and the other locals
                            ' keep their earlier values. strModule and str stay Nothing, and the
                            ' non-local strProductName keeps whatever LoadLocation last assigned.
                            If objDatareader.Read Then
                                ' IIf evaluates both of its branches, so each column is read
                                ' twice. A DBNull column becomes "".
                                strSiteKey = IIf(IsDBNull(objDatareader.Item("SiteKey")), "", objDatareader.Item("SiteKey"))
                                FLAActivationNo = IIf(IsDBNull(objDatareader.Item("ActivationCycleNo")), "", objDatareader.Item("ActivationCycleNo"))
                                strProductName = IIf(IsDBNull(objDatareader.Item("ProductName")), "", objDatareader.Item("ProductName"))
                                str = IIf(IsDBNull(objDatareader.Item("EmployeeStrength")), "", objDatareader.Item("EmployeeStrength"))
                                strModule = IIf(IsDBNull(objDatareader.Item("VisibleModules")), "", objDatareader.Item("VisibleModules"))
                            End If
                            If Not objDatareader.IsClosed Then
                                objDatareader.Close()
                            End If
                            sqlCmdGetDetails = Nothing

                            ' Appends the registration form's site key to the non-local list.
                            ' Example: a stored list "K1" with "K2" in the text box becomes
                            ' "K1,K2". Starting from "", the list is just "K2".
                            If strStoredSiteKey <> "" Then
                                strStoredSiteKey += "," & frmRegistration.DefInstance.txtSiteKey.Text
                            Else
                                strStoredSiteKey = frmRegistration.DefInstance.txtSiteKey.Text
                            End If
                            Dim i2, c1, c2, j2 As Short
                            Dim arr1, arr2
                            ' Split of an empty string returns one empty element. So an empty
                            ' server site key still gives c1 = 1, and it matches only if a stored
                            ' element is also empty.
                            arr1 = Split(strSiteKey, ",")
                            arr2 = Split(strStoredSiteKey, ",")
                            c1 = GetNoOfSiteKey(arr1)
                            c2 = GetNoOfSiteKey(arr2)
                            ' Every pair of server and stored keys is compared, and each match
                            ' runs both updates. Example: FLAActivationNo = 4 and two matching
                            ' pairs run the server update twice, so its ActivationCycleNo rises by
                            ' 2. The local row receives "5" both times.
                            For i2 = 0 To c1 - 1
                                For j2 = 0 To c2 - 1
                                    ' This overwrites the non-local strStoredSiteKey with the
                                    ' element being compared. After the loops it holds the last
                                    ' element of arr2 rather than the joined list. The loops
                                    ' themselves work on the already-split arrays, so they are
                                    ' unaffected.
                                    strStoredSiteKey = arr2(j2)
                                    strSiteKey = arr1(i2)
                                    If strStoredSiteKey = strSiteKey Then
                                        blnLicenseStatus = True
                                        If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                            ' The server update writes the registration form's
                                            ' site key, clears SurrenderFlag and UnlimitedFlag,
                                            ' stamps the date and user, and raises
                                            ' ActivationCycleNo inside SQL. The product filter is
                                            ' a Like on the family prefix, so every row of that
                                            ' family at this location is updated.
                                            strSelectQuery = "Update taxpro.[Client Product Info] " & _
                                                                            "Set  Sitekey = @SiteKey " & _
                                                                            " , SurrenderFlag=0 ,  UnlimitedFlag=0, " & _
                                                                            " DateModified = @DateModified " & _
                                                                            ",  ModifiedBy = @ModifiedBy , ActivationCycleNo = ActivationCycleNo + 1 , ClientPCName = @ClientPCName " & _
                                                                            " ,  VisibleModules = @VisibleModules,EmployeeStrength = @EmployeeStrength  Where TPCRN = @TPCRN " & _
                                                                            "  And LocationCode = @LocationCode " & _
                                                                            "  And ProductName Like 'TaxPro Payroll%'"
                                            sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                                            sqlCmdGetDetails.Parameters.Add("@SiteKey", SqlDbType.NVarChar).Value = frmRegistration.DefInstance.txtSiteKey.Text
                                            ' The timestamp is stored as text in month-first,
                                            ' 12-hour form with an AM/PM marker. It is not a typed
                                            ' date.
                                            sqlCmdGetDetails.Parameters.Add("@DateModified", SqlDbType.NVarChar).Value = VB.Format(Now, "MM/dd/yyyy hh:mm:ss tt")
                                            sqlCmdGetDetails.Parameters.Add("@ModifiedBy", SqlDbType.NVarChar).Value = txtTPCRN.Text
                                            sqlCmdGetDetails.Parameters.Add("@ClientPCName", SqlDbType.NVarChar).Value = frmRegistration.DefInstance.txtSiteKeyServerPCName.Text
                                            ' If(x, "") passes "" when the variable is still
                                            ' Nothing, which happens when no product row was read.
                                            sqlCmdGetDetails.Parameters.Add("@VisibleModules", SqlDbType.NVarChar).Value = If(strModule, "")
                                            sqlCmdGetDetails.Parameters.Add("@EmployeeStrength", SqlDbType.NVarChar).Value = If(str, "")
                                            sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
                                            sqlCmdGetDetails.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = Me.cboLocation.Text
                                            sqlCmdGetDetails.ExecuteNonQuery()

                                            ' The local update sets TPCRN and Location to the same
                                            ' values it filters on. ProductName is both set and
                                            ' matched with strProductName, so a local row holding
                                            ' a different product name is left unchanged, and
                                            ' ExecuteNonQuery simply affects zero rows.
                                            strSelectQuery = "Update [LicenseDetails] Set TPCRN = @TPCRN" & _
                                                                                        ",Location = @Location" & _
                                                                                        ",SiteKey = @SiteKey" & _
                                                                                        ",SurrenderDate = @SurrenderDate" & _
                                                                                        ",ActivationCycleNo = @ActivationCycleNo" & _
                                                                                        ",ProductName = @ProductName" & _
                                                                                        ",PCName = @PCName" & _
                                                                                        "," & "UnlimitedClientFlag = @UnlimitedClientFlag" & _
                                                                                        ",VisibleModules = @VisibleModules" & _
                                                                                        ",EmployeeStrength = @EmployeeStrength Where " & _
                                                                                        "TPCRN = @TPCRN" & _
                                                                                        " And Location = @Location" & _
                                                                                        " And  " & _
                                                                                        "ProductName = @ProductName"
                                            ' Runs on cnTpForms, where every value is passed
                                            ' through EncryptString, unlike the plain values sent
                                            ' to the server.
                                            sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, BrivoTra.TPFormMain.cnTpForms)
                                            sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(txtTPCRN.Text)
                                            sqlCmdGetDetails.Parameters.Add("@Location", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(cboLocation.Text)
                                            sqlCmdGetDetails.Parameters.Add("@SiteKey", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(frmRegistration.DefInstance.txtSiteKey.Text)
                                            sqlCmdGetDetails.Parameters.Add("@SurrenderDate", SqlDbType.NVarChar).Value = TPFormMain.EncryptString("")
                                            ' Writing FLAActivationNo + 1 keeps the local cycle
                                            ' number equal to the server's after a single match,
                                            ' because the server adds 1 inside SQL to the same
                                            ' starting value. Example: 4 is read, the server
                                            ' becomes 5, and the local row gets "5".
                                            sqlCmdGetDetails.Parameters.Add("@ActivationCycleNo", SqlDbType.NVarChar).Value = TPFormMain.EncryptString((FLAActivationNo + 1).ToString)
                                            sqlCmdGetDetails.Parameters.Add("@ProductName", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(strProductName)
                                            sqlCmdGetDetails.Parameters.Add("@PCName", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(frmRegistration.DefInstance.txtSiteKeyServerPCName.Text)
                                            sqlCmdGetDetails.Parameters.Add("@UnlimitedClientFlag", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(0)
                                            sqlCmdGetDetails.Parameters.Add("@VisibleModules", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(strModule)
                                            sqlCmdGetDetails.Parameters.Add("@EmployeeStrength", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(str)
                                            sqlCmdGetDetails.ExecuteNonQuery()
                                        Else
                                            ' The same server update as the payroll branch,
                                            ' filtered on the enterprise prefix instead.
                                            strSelectQuery = "Update taxpro.[Client Product Info] " & _
                                                                            "Set  Sitekey = @SiteKey " & _
                                                                            " , SurrenderFlag=0 ,  UnlimitedFlag=0, " & _
                                                                            " DateModified = @DateModified " & _
                                                                            ",  ModifiedBy = @ModifiedBy , ActivationCycleNo = ActivationCycleNo + 1 , ClientPCName = @ClientPCName " & _
                                                                            ",   VisibleModules = @VisibleModules,EmployeeStrength = @EmployeeStrength  Where TPCRN = @TPCRN " & _
                                                                            "  And LocationCode = @LocationCode " & _
                                                                            "  And ProductName Like 'TaxPro Enterprize%'"
                                            sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                                            sqlCmdGetDetails.Parameters.Add("@SiteKey", SqlDbType.NVarChar).Value = frmRegistration.DefInstance.txtSiteKey.Text
                                            sqlCmdGetDetails.Parameters.Add("@DateModified", SqlDbType.NVarChar).Value = VB.Format(Now, "MM/dd/yyyy hh:mm:ss tt")
                                            sqlCmdGetDetails.Parameters.Add("@ModifiedBy", SqlDbType.NVarChar).Value = txtTPCRN.Text
                                            sqlCmdGetDetails.Parameters.Add("@ClientPCName", SqlDbType.NVarChar).Value = frmRegistration.DefInstance.txtSiteKeyServerPCName.Text
                                            sqlCmdGetDetails.Parameters.Add("@VisibleModules", SqlDbType.NVarChar).Value = If(strModule, "")
                                            sqlCmdGetDetails.Parameters.Add("@EmployeeStrength", SqlDbType.NVarChar).Value = If(str, "")
                                            sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
                                            sqlCmdGetDetails.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = Me.cboLocation.Text
                                            sqlCmdGetDetails.ExecuteNonQuery()

                                            ' The same local update as the other branch, with the
                                            ' last two columns listed in the other order.
                                            ' SqlClient binds named parameters by name, so the
                                            ' order of the Add calls below does not matter.
                                            strSelectQuery = "Update [LicenseDetails] Set TPCRN = @TPCRN" & _
                                                                                        ",Location = @Location" & _
                                                                                        ",SiteKey = @SiteKey" & _
                                                                                        ",SurrenderDate = @SurrenderDate" & _
                                                                                        ",ActivationCycleNo = @ActivationCycleNo" & _
                                                                                        ",ProductName = @ProductName" & _
                                                                                        ",PCName = @PCName" & _
                                                                                        ",UnlimitedClientFlag = @UnlimitedClientFlag" & _
                                                                                        ", " & "EmployeeStrength = @EmployeeStrength,VisibleModules = @VisibleModules Where " & _
                                                                                        "TPCRN = @TPCRN" & _
                                                                                        " And Location = @Location" & _
                                                                                        " And  " & _
                                                                                        "ProductName = @ProductName"
                                            sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, BrivoTra.TPFormMain.cnTpForms)
                                            sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(txtTPCRN.Text)
                                            sqlCmdGetDetails.Parameters.Add("@Location", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(cboLocation.Text)
                                            sqlCmdGetDetails.Parameters.Add("@SiteKey", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(frmRegistration.DefInstance.txtSiteKey.Text)
                                            sqlCmdGetDetails.Parameters.Add("@SurrenderDate", SqlDbType.NVarChar).Value = TPFormMain.EncryptString("")
                                            sqlCmdGetDetails.Parameters.Add("@ActivationCycleNo", SqlDbType.NVarChar).Value = TPFormMain.EncryptString((FLAActivationNo + 1).ToString)
                                            sqlCmdGetDetails.Parameters.Add("@ProductName", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(strProductName)
                                            sqlCmdGetDetails.Parameters.Add("@PCName", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(frmRegistration.DefInstance.txtSiteKeyServerPCName.Text)
                                            sqlCmdGetDetails.Parameters.Add("@UnlimitedClientFlag", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(0)
                                            sqlCmdGetDetails.Parameters.Add("@EmployeeStrength", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(str)
                                            sqlCmdGetDetails.Parameters.Add("@VisibleModules", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(strModule)
                                            sqlCmdGetDetails.ExecuteNonQuery()
                                        End If

                                    End If
                                Next j2

                            Next i2

                            ' No stored key matched any server key, so neither table was written.
                            If Not blnLicenseStatus Then
                                If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                    ' The message shows DBACN (the local cycle number) and FLACN
                                    ' (the server cycle number), so the user can compare the two
                                    ' counts.
                                    MsgBox("You are not authorised for TaxPro Payroll. Following may be the reason" & vbCrLf & _
                                            "1. Your site key not match with record present in under the TPCRN" & vbCrLf & _
                                            "2. TaxPro Enterprize is not register product under the TPCRN" & vbCrLf & _
                                            "3. Your License Status not matching with the record under the TPCRN for given location. DBACN =" & SurrenderCycleNo.ToString & " And FLACN =" & _
                                             FLAActivationNo.ToString, MsgBoxStyle.Information)
                                Else
                                    MsgBox("You are not authorised for TaxPro Enterprize. Following may be the reason" & vbCrLf & _
                                            "1. Your site key not match with record present in under the TPCRN" & vbCrLf & _
                                            "2. TaxPro Enterprize is not register product under the TPCRN" & vbCrLf & _
                                            "3. Your License Status not matching with the record under the TPCRN for given location. DBACN =" & SurrenderCycleNo.ToString & " And FLACN =" & _
                                             FLAActivationNo.ToString, MsgBoxStyle.Information)
                                End If
                                If Not objDatareader.IsClosed Then
                                    objDatareader.Close()
                                End If
                                sqlCmdGetDetails = Nothing
                                sqlCmdTPForms = Nothing
                                ' Exit Sub still runs Finally, so the server connection and the
                                ' form are closed.
                                Exit Sub
                            Else
                                ' Classifies payroll-family names by exact, trimmed comparison. A
                                ' name not listed leaves LicenseType and the flags as they were.
                                If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                    Dim prodName2 As String = Trim(strProductName)
                                    Select Case prodName2

                                        Case "TaxPro Payroll LAN (F.Y. 2009-2010)"
                                            LicenseType = License_Type.LIC_VER
                                            blnPayRollModule = True
                                            blnStandardVersion = True
                                            blnPremiumVersion = False
                                        Case "TaxPro Payroll WAN (F.Y. 2009-2010)"
                                            LicenseType = License_Type.LIC_MULTICO_VER
                                            blnPayRollModule = True
                                            blnStandardVersion = True
                                            blnPremiumVersion = False
                                        Case "TaxPro Payroll with Attendance LAN (F.Y. 2009-2010)"
                                            LicenseType = License_Type.LIC_VER
                                            blnPayRollModule = True
                                            blnAttendanceModule = True
                                            blnStandardVersion = True
                                            blnPremiumVersion = False
                                        Case "TaxPro Payroll with Attendance WAN (F.Y. 2009-2010)"
                                            LicenseType = License_Type.LIC_MULTICO_VER
                                            blnPayRollModule = True
                                            blnAttendanceModule = True
                                            blnStandardVersion = True
                                            blnPremiumVersion = False
                                    End Select

                                Else

                                    ' Compares the first 38 characters of the trimmed name. A
                                    ' trimmed name shorter than 38 makes Substring throw, which
                                    ' sends control to Catch before the feature table is rebuilt.
                                    Select Case Trim(strProductName).Substring(0, 38)
                                        Case "TaxPro Enterprize LAN (F.Y. 2015-2016)", "TaxPro Enterprize LAN (F.Y. 2013-2014)", "TaxPro Enterprize LAN (F.Y. 2014-2015)"
                                            LicenseType = License_Type.LIC_VER
                                            blnStandardVersion = True
                                            blnPremiumVersion = False
                                        Case "TaxPro Enterprize WAN (F.Y. 2015-2016)", "TaxPro Enterprize WAN (F.Y. 2014-2015)", "TaxPro Enterprize WAN (F.Y. 2013-2014)", "TaxPro Enterprize WAN (F.Y. 2012-2013)"
                                            LicenseType = License_Type.LIC_MULTICO_VER
                                            blnStandardVersion = True
                                            blnPremiumVersion = False
                                    End Select

                                    ' Runs after the 38-character test. A premium name matches
                                    ' none of the 38-character cases, so only this Select assigns
                                    ' its type. A trimmed name shorter than 47 characters makes
                                    ' Substring throw, which Catch logs.
                                    Select Case Trim(strProductName).Substring(0, 47)
                                        Case "TaxPro Enterprize Premium LAN (F.Y. 2015-2016)", "TaxPro Enterprize Premium LAN (F.Y. 2014-2015)"
                                            LicenseType = License_Type.LIC_VER
                                            blnStandardVersion = False
                                            blnPremiumVersion = True
                                        Case "TaxPro Enterprize Premium WAN (F.Y. 2015-2016)", "TaxPro Enterprize Premium WAN (F.Y. 2014-2015)"
                                            LicenseType = License_Type.LIC_MULTICO_VER
                                            blnStandardVersion = False
                                            blnPremiumVersion = True
                                    End Select

                                    ' Takes the third hyphen-separated part of the name as a
                                    ' module code. Example: "X-Y-ITPAS" gives "ITPAS". A name with
                                    ' fewer than two hyphens makes index 2 out of range, and the
                                    ' exception goes to Catch.
                                    strAddNew = Trim(Split(Trim(strProductName), "-")(2))
                                    If Not strAddNew = "" Then
                                        ' Each position is tested for one letter and can only set
                                        ' its flag to True. Nothing here clears a flag, so flags
                                        ' set by an earlier run stay set. A non-empty code shorter
                                        ' than six characters makes Substring throw.
                                        If strAddNew.Substring(0, 1) = "I" Then
                                            blnIncomeTaxModule = True
                                        End If
                                        If strAddNew.Substring(1, 1) = "T" Then
                                            blnTDSCorporateModule = True
                                        End If
                                        If strAddNew.Substring(2, 1) = "P" Then
                                            blnPayRollModule = True
                                        End If
                                        If strAddNew.Substring(3, 1) = "A" Then
                                            blnAttendanceModule = True
                                        End If
                                        If strAddNew.Substring(4, 1) = "S" Then
                                            blnSalaryTDSModule = True
                                        End If
                                        If strAddNew.Substring(5, 1) = "S" Then
                                            blnServiceTaxModule = True
                                        End If
                                        ' The seventh position is optional and is checked only
                                        ' when the code is longer than six characters.
                                        If strAddNew.Length > 6 Then
                                            If strAddNew.Substring(6, 1) = "H" Then
                                                blnHRModule = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Deletes every row before inserting the new ones. Afterwards the
                            ' table holds only the features of the latest TPCRN and location, and
                            ' it stays empty if that pair has none.
                            strSelectQuery = "Delete From dbo.[Enterprize Feature Management]"
                            sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, BrivoTra.TPFormMain.cnTpForms)
                            sqlCmdGetDetails.ExecuteNonQuery()
                            sqlCmdGetDetails = Nothing

                            dsFeature = New DataSet

                            If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                ' This query matches ProductName by equality with the bare family
                                ' name, not by the prefix Like used on the product table.
                                strSelectQuery = "Select A.EnterPrizeFeatureID, B.FeatureDescription" & _
                                              " From taxpro.[Enterprize Client Features Management] as A" & _
                                              " , taxpro.[Enterprize Features List] as B " & _
                                              " Where A.TPCRN = @TPCRN" & _
                                              " And LocationCode = @LocationCode" & _
                                              " And A.EnterPrizeFeatureID = B.FeatureID" & _
                                              " And A.ProductName ='TaxPro Payroll'"
                            Else
                                strSelectQuery = "Select A.EnterPrizeFeatureID, B.FeatureDescription" & _
                                              " From taxpro.[Enterprize Client Features Management] as A" & _
                                              " , taxpro.[Enterprize Features List] as B " & _
                                              " Where A.TPCRN = @TPCRN" & _
                                              " And LocationCode = @LocationCode" & _
                                              " And A.EnterPrizeFeatureID = B.FeatureID" & _
                                              " And A.ProductName ='TaxPro Enterprize'"
                            End If

                            sqlDAGetDetails = New SqlClient.SqlDataAdapter(strSelectQuery, sqlCn)
                            sqlDAGetDetails.SelectCommand.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
                            sqlDAGetDetails.SelectCommand.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = Me.cboLocation.Text
                            ' Fill creates Tables(0) even when the query returns no rows, so the
                            ' row count below can be read safely.
                            sqlDAGetDetails.Fill(dsFeature)

                            If dsFeature.Tables(0).Rows.Count > 0 Then
                                For i = 0 To dsFeature.Tables(0).Rows.Count - 1
                                    strSelectQuery = "Insert INTO dbo.[Enterprize Feature Management] (FeatureID, FeatureDescription)" & _
                                                " Values  ( @FeatureID, @FeatureDescription)"
                                    sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, BrivoTra.TPFormMain.cnTpForms)
                                    ' The feature ID is turned into text with ToString, and each
                                    ' value passes through EncryptString before insertion.
                                    sqlCmdGetDetails.Parameters.Add("@FeatureID", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(dsFeature.Tables(0).Rows(i).Item("EnterPrizeFeatureID").ToString)
                                    sqlCmdGetDetails.Parameters.Add("@FeatureDescription", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(dsFeature.Tables(0).Rows(i).Item("FeatureDescription").ToString)
                                    sqlCmdGetDetails.ExecuteNonQuery()

                                Next
                            End If
                            ' Reached only after the keys matched and every feature row was
                            ' inserted.
                            MsgBox("Register successfully!", MsgBoxStyle.Information)
                            ' Sets LicenseType to LIC_VER after the classification above, so the
                            ' authorisation check that follows passes on this path.
                            LicenseType = License_Type.LIC_VER
                        End If
                    Else
                        ' A wrong password writes nothing and leaves LicenseType at its previous
                        ' value, so the check below may add a second message.
                        MsgBox("Password is not correct", MsgBoxStyle.Information)
                    End If

                    ' Shows the not-authorised message whenever neither license type is set. This
                    ' covers a wrong password before any earlier successful run.
                    If LicenseType <> License_Type.LIC_VER And LicenseType <> License_Type.LIC_MULTICO_VER Then
                        If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                            MsgBox("You are not authorised for TaxPro Payroll, Please contact Example Vendor Inc.", MsgBoxStyle.Information)
                        Else
                            MsgBox("You are not authorised for TaxPro Enterprize, Please contact Example Vendor Inc.", MsgBoxStyle.Information)
                        End If
                    End If
                    ' Closes the reader here if still open. On the success path it was already
                    ' closed after the product query.
                    If Not objDatareader.IsClosed Then
                        objDatareader.Close()
                    End If
                    sqlCmdGetDetails = Nothing
                    sqlCmdTPForms = Nothing
                End If
            Else
                ' Insert path: no local row exists for this location, or the placeholder is
                ' selected.
                If blnVerification = False Then

                    intAttempt = 0
                    sqlCmdGetDetails = Nothing
                    objDatareader = Nothing

                    strSelectQuery = "Select Password from taxpro.[ClientInfo] Where TPCRN = @TPCRN"
                    sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                    sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Trim(Me.txtTPCRN.Text)

                    objDatareader = sqlCmdGetDetails.ExecuteReader
                    If objDatareader.Read() Then
                        If Me.txtPassword.Text = objDatareader.Item("Password") Then
                            ' The placeholder check stops this path before any product query when
                            ' no real location is chosen.
                            If cboLocation.SelectedIndex = 0 Then
                                'If location is not selected by user
                                MsgBox("Please select the Location from", MsgBoxStyle.Information)
                            Else
                                ' Closes the password reader before the product query runs on the
                                ' same connection.
                                If Not objDatareader Is Nothing Then
                                    objDatareader.Close()
                                End If
                                sqlCmdGetDetails = Nothing

                                If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                    strSelectQuery = "Select ActivationCycleNo, SiteKey,ProductName,VisibleModules,EmployeeStrength From taxpro.[Client Product Info] " & _
                                                    " Where TPCRN = @TPCRN " & _
                                                    " And LocationCode = @LocationCode " & _
                                                    " And ProductName Like 'TaxPro Payroll%'"
                                Else
                                    strSelectQuery = "Select ActivationCycleNo, SiteKey,ProductName,VisibleModules,EmployeeStrength From taxpro.[Client Product Info] " & _
                                                    " Where TPCRN = @TPCRN " & _
                                                    " And LocationCode = @LocationCode " & _
                                                    " And ProductName Like 'TaxPro Enterprize%'"
                                End If


                                sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                                sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
                                sqlCmdGetDetails.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = Me.cboLocation.Text
                                objDatareader = sqlCmdGetDetails.ExecuteReader
                                Dim strSiteKey As String = ""
                                ' Reads the same columns as the update path. Without a row,
                                ' strSiteKey stays "" and so passes the site-key test below.
                                If objDatareader.Read Then
                                    strSiteKey = IIf(IsDBNull(objDatareader.Item("SiteKey")), "", objDatareader.Item("SiteKey"))
                                    FLAActivationNo = IIf(IsDBNull(objDatareader.Item("ActivationCycleNo")), "", objDatareader.Item("ActivationCycleNo"))
                                    strProductName = IIf(IsDBNull(objDatareader.Item("ProductName")), "", objDatareader.Item("ProductName"))
                                    strModule = IIf(IsDBNull(objDatareader.Item("VisibleModules")), "", objDatareader.Item("VisibleModules"))
                                    str = IIf(IsDBNull(objDatareader.Item("EmployeeStrength")), "", objDatareader.Item("EmployeeStrength"))
                                End If
                                sqlCmdGetDetails = Nothing

                                If Not objDatareader Is Nothing Then
                                    objDatareader.Close()
                                End If

                                ' Accepts the reactivation when the server has no site key yet, or
                                ' when its whole value equals the registration key. Unlike the
                                ' update path, this test does not split on commas, so a server
                                ' value holding several keys matches only as a whole.
                                If strSiteKey = "" Or strSiteKey = frmRegistration.DefInstance.txtSiteKey.Text Then
                                    If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                                        ' The server update mirrors the update path: new site key,
                                        ' flags cleared, and the cycle number raised in SQL.
                                        strSelectQuery = "Update taxpro.[Client Product Info] " & _
                                                                        "Set  Sitekey = @SiteKey " & _
                                                                        " , SurrenderFlag=0 ,  UnlimitedFlag=0, " & _
                                                                        " DateModified = @DateModified " & _
                                                                        ",  ModifiedBy = @ModifiedBy , ActivationCycleNo = ActivationCycleNo + 1 , ClientPCName = @ClientPCName " & _
                                                                        ", VisibleModules = @VisibleModules,  EmployeeStrength = @EmployeeStrength  " & _
                                                                         " Where TPCRN = @TPCRN " & _
                                                                         "  And LocationCode = @LocationCode " & _
                                                                         " And ProductName Like 'TaxPro Payroll%'"
                                    Else
                                        strSelectQuery = "Update taxpro.[Client Product Info] " & _
                                                                        "Set  Sitekey = @SiteKey " & _
                                                                        " , SurrenderFlag=0 ,  UnlimitedFlag=0, " & _
                                                                        " DateModified = @DateModified " & _
                                                                        ",  ModifiedBy = @ModifiedBy , ActivationCycleNo = ActivationCycleNo + 1 , ClientPCName = @ClientPCName " & _
                                                                        ", VisibleModules = @VisibleModules, EmployeeStrength = @EmployeeStrength Where TPCRN = @TPCRN " & _
                                                                        "  And LocationCode = @LocationCode " & _
                                                                        "  And ProductName Like 'TaxPro Enterprize%'"

                                    End If
                                    ' Both family queries use the same parameter names, so one set
                                    ' of parameters serves either text.
                                    sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                                    sqlCmdGetDetails.Parameters.Add("@SiteKey", SqlDbType.NVarChar).Value = frmRegistration.DefInstance.txtSiteKey.Text
                                    sqlCmdGetDetails.Parameters.Add("@DateModified", SqlDbType.NVarChar).Value = VB.Format(Now, "MM/dd/yyyy hh:mm:ss tt")
                                    sqlCmdGetDetails.Parameters.Add("@ModifiedBy", SqlDbType.NVarChar).Value = txtTPCRN.Text
                                    sqlCmdGetDetails.Parameters.Add("@ClientPCName", SqlDbType.NVarChar).Value = frmRegistration.DefInstance.txtSiteKeyServerPCName.Text
                                    sqlCmdGetDetails.Parameters.Add("@VisibleModules", SqlDbType.NVarChar).Value = If(strModule, "")
                                    sqlCmdGetDetails.Parameters.Add("@EmployeeStrength", SqlDbType.NVarChar).Value = If(str, "")
                                    sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
                                    sqlCmdGetDetails.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = Me.cboLocation.Text
                                    sqlCmdGetDetails.ExecuteNonQuery()

                                    'Check whether product is Renew or not
                                    strSelectQuery = "Select RenewalDate From taxpro.[EnterPrize Renewal Dates]" & _
                                                    " Where TPCRN = @TPCRN And Location = @Location"
                                    ' The renewal date is looked up on the server by TPCRN and
                                    ' location as typed.
                                    sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                                    sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = txtTPCRN.Text
                                    sqlCmdGetDetails.Parameters.Add("@Location", SqlDbType.NVarChar).Value = cboLocation.Text
                                    ' IIf evaluates both branches, so ExecuteScalar runs twice.
                                    ' With no row it returns Nothing rather than DBNull, and the
                                    ' string becomes Nothing, which Trim below turns into "".
                                    Dim strRenewDate As String = IIf(IsDBNull(sqlCmdGetDetails.ExecuteScalar), "", sqlCmdGetDetails.ExecuteScalar)
                                    Dim blnAddRenewDate As Boolean

                                    If Trim(strRenewDate) = "" Then
                                        ' The default renewal is one year ahead, in day-first
                                        ' form. That differs from the month-first DateModified
                                        ' text. AddMonths moves a day that does not exist in the
                                        ' target month back to that month's last day.
                                        strRenewDate = Format(Date.Today.AddMonths(12), "dd/MM/yyyy").ToString
                                        blnAddRenewDate = True
                                    End If

                                    ' A new local row is inserted without checking for an existing
                                    ' one. The lookup at the top found none for this encrypted
                                    ' TPCRN and location, unless the placeholder was selected.
                                    strSelectQuery = "INSERT INTO [LicenseDetails] (TPCRN,Location,SiteKey,SurrenderDate,ActivationCycleNo,ProductName,PCName,UnlimitedClientFlag,EmployeeStrength,VisibleModules,RenewalDue) " & _
                                                    "VALUES (@TPCRN,@Location,@SiteKey,@SurrenderDate,@ActivationCycleNo,@ProductName,@PCName,@UnlimitedClientFlag,@EmployeeStrength,@VisibleModules,@RenewalDue)"

                                    sqlCmdTPForms = New SqlClient.SqlCommand(strSelectQuery, cnTpForms)
                                    sqlCmdTPForms.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(txtTPCRN.Text)
                                    sqlCmdTPForms.Parameters.Add("@Location", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(cboLocation.Text)
                                    sqlCmdTPForms.Parameters.Add("@SiteKey", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(frmRegistration.DefInstance.txtSiteKey.Text)
                                    sqlCmdTPForms.Parameters.Add("@SurrenderDate", SqlDbType.NVarChar).Value = TPFormMain.EncryptString("")
                                    ' Uses the same one-ahead cycle number as the update path, so
                                    ' the local row matches the server after its in-SQL increment.
                                    sqlCmdTPForms.Parameters.Add("@ActivationCycleNo", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(FLAActivationNo + 1)
                                    sqlCmdTPForms.Parameters.Add("@ProductName", SqlDbType.VarChar).Value = TPFormMain.EncryptString(strProductName)
                                    sqlCmdTPForms.Parameters.Add("@PCName", SqlDbType.VarChar).Value = TPFormMain.EncryptString(frmRegistration.DefInstance.txtSiteKeyServerPCName.Text)
                                    sqlCmdTPForms.Parameters.Add("@UnlimitedClientFlag", SqlDbType.VarChar).Value = TPFormMain.EncryptString(0)
                                    ' When EncryptString returns "", NULL is stored instead. This
                                    ' is the only local write that stores NULL for empty values.
                                    sqlCmdTPForms.Parameters.Add("@EmployeeStrength", SqlDbType.NVarChar).Value = IIf(TPFormMain.EncryptString(str) = "", System.DBNull.Value, TPFormMain.EncryptString(str))
                                    sqlCmdTPForms.Parameters.Add("@VisibleModules", SqlDbType.NVarChar).Value = IIf(TPFormMain.EncryptString(strModule) = "", System.DBNull.Value, TPFormMain.EncryptString(strModule))
                                    ' RenewalDue holds either the server's existing renewal date
                                    ' or the one-year default computed above.
                                    sqlCmdTPForms.Parameters.Add("@RenewalDue", SqlDbType.NVarChar).Value = TPFormMain.EncryptString(strRenewDate)
                                    sqlCmdTPForms.ExecuteNonQuery()


                                    ' A renewal row is added only when the server had none. The
                                    ' INSERT lists no columns, so it relies on the table having
                                    ' exactly these three columns in this order.
                                    If blnAddRenewDate Then
                                        sqlCmdGetDetails = Nothing
                                        strSelectQuery = "Insert Into taxpro.[EnterPrize Renewal Dates]" & _
                                                        " Values (@TPCRN, @Location, @RenewalDate)"

                                        sqlCmdGetDetails = New SqlClient.SqlCommand(strSelectQuery, sqlCn)
                                        sqlCmdGetDetails.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = txtTPCRN.Text
                                        sqlCmdGetDetails.Parameters.Add("@Location", SqlDbType.NVarChar).Value = cboLocation.Text
                                        ' The date is recomputed rather than reusing strRenewDate.
                                        ' Within the same day both give the same text.
                                        sqlCmdGetDetails.Parameters.Add("@RenewalDate", SqlDbType.NVarChar).Value = Format(Date.Today.AddMonths(12), "dd/MM/yyyy").ToString
                                        ' A CommandTimeout of 0 makes the command wait with no
                                        ' time limit.
                                        sqlCmdGetDetails.CommandTimeout = 0
                                        sqlCmdGetDetails.ExecuteNonQuery()
                                    End If

                                Else
                                    ' The server site key is set and differs from the registration
                                    ' key. This message names the product after the executing
                                    ' assembly.
                                    MsgBox("You are not authorised for " + System.Reflection.Assembly.GetExecutingAssembly.GetName.Name + ". Following may be the reason" & vbCrLf & _
                                                    "1. Your site key not match with record present in under the TPCRN" & vbCrLf & _
                                                    "2. " + System.Reflection.Assembly.GetExecutingAssembly.GetName.Name + " is not register product under the TPCRN" & vbCrLf & _
                                                    "3. Your License Status not matching with the record under the TPCRN for given location. DBACN =" & SurrenderCycleNo.ToString & " And FLACN =" & _
                                                     FLAActivationNo.ToString, MsgBoxStyle.Information)
                                    sqlCmdGetDetails = Nothing

                                    If Not objDatareader Is Nothing Then
                                        objDatareader.Close()
                                    End If

                                    sqlCmdTPForms = Nothing
                                    ' Exit Sub still runs Finally, which closes the connection and
                                    ' the form.
                                    Exit Sub

                                End If
                            End If

                            ' Names of at least 38 characters are compared by prefix; shorter
                            ' names fall to the exact payroll comparisons below. Or evaluates
                            ' every comparison, but all of them are safe once the length is known.
                            If strProductName.Length >= 38 Then
                                If strProductName.Substring(0, 38) = "TaxPro Enterprize LAN (F.Y. 2010-2011)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize LAN (F.Y. 2008-2009)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize LAN (F.Y. 2009-2010)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize LAN (F.Y. 2010-2011)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize LAN (F.Y. 2011-2012)" Then

                                    LicenseType = License_Type.LIC_VER

                                    ' The name is at least 38 characters here, so Right returns
                                    ' exactly its last six. The seven-character test below
                                    ' therefore never applies on this path.
                                    strAddNew = Microsoft.VisualBasic.Right(strProductName, 6)
                                    If Not strAddNew = "" Then
                                        If strAddNew.Substring(0, 1) = "I" Then
                                            blnIncomeTaxModule = True
                                        End If
                                        If strAddNew.Substring(1, 1) = "T" Then
                                            blnTDSCorporateModule = True
                                        End If
                                        If strAddNew.Substring(2, 1) = "P" Then
                                            blnPayRollModule = True
                                        End If
                                        If strAddNew.Substring(3, 1) = "A" Then
                                            blnAttendanceModule = True
                                        End If
                                        If strAddNew.Substring(4, 1) = "S" Then
                                            blnSalaryTDSModule = True
                                        End If
                                        If strAddNew.Substring(5, 1) = "S" Then
                                            blnServiceTaxModule = True
                                        End If
                                        If strAddNew.Length > 6 Then
                                            If strAddNew.Substring(6, 1) = "H" Then
                                                blnHRModule = True
                                            End If
                                        End If
                                    End If
                                    ' The success message appears only when one of the listed
                                    ' prefixes matched. Other names reach the authorisation check
                                    ' with no message here.
                                    MsgBox("Register successfully!", MsgBoxStyle.Information)
                                ElseIf strProductName.Substring(0, 38) = "TaxPro Enterprize WAN (F.Y. 2011-2012)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize WAN (F.Y. 2010-2011)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize WAN (F.Y. 2008-2009)" Or strProductName.Substring(0, 38) = "TaxPro Enterprize WAN (F.Y. 2009-2010)" Then

                                    LicenseType = License_Type.LIC_MULTICO_VER

                                    strAddNew = Microsoft.VisualBasic.Right(strProductName, 6)
                                    If Not strAddNew = "" Then
                                        If strAddNew.Substring(0, 1) = "I" Then
                                            blnIncomeTaxModule = True
                                        End If
                                        If strAddNew.Substring(1, 1) = "T" Then
                                            blnTDSCorporateModule = True
                                        End If
                                        If strAddNew.Substring(2, 1) = "P" Then
                                            blnPayRollModule = True
                                        End If
                                        If strAddNew.Substring(3, 1) = "A" Then
                                            blnAttendanceModule = True
                                        End If
                                        If strAddNew.Substring(4, 1) = "S" Then
                                            blnSalaryTDSModule = True
                                        End If
                                        If strAddNew.Substring(5, 1) = "S" Then
                                            blnServiceTaxModule = True
                                        End If
                                        If strAddNew.Length > 6 Then
                                            If strAddNew.Substring(6, 1) = "H" Then
                                                blnHRModule = True
                                            End If
                                        End If
                                    End If
                                    MsgBox("Register successfully!", MsgBoxStyle.Information)
                                End If
                            ElseIf strProductName = "TaxPro Payroll LAN (F.Y. 2015-2016)" Then

                                LicenseType = License_Type.LIC_VER
                                blnPayRollModule = True
                                MsgBox("Register successfully!", MsgBoxStyle.Information)
                            ElseIf strProductName = "TaxPro Payroll WAN (F.Y. 2015-2016)" Then

                                LicenseType = License_Type.LIC_MULTICO_VER
                                blnPayRollModule = True
                                MsgBox("Register successfully!", MsgBoxStyle.Information)
                            ElseIf strProductName = "TaxPro Payroll with Attendance LAN (F.Y. 2015-2016)" Then

                                LicenseType = License_Type.LIC_VER
                                blnPayRollModule = True

                                blnAttendanceModule = True

                                MsgBox("Register successfully!", MsgBoxStyle.Information)
                            ElseIf strProductName = "TaxPro Payroll with Attendance WAN (F.Y. 2015-2016)" Then

                                LicenseType = License_Type.LIC_MULTICO_VER
                                blnPayRollModule = True

                                blnAttendanceModule = True

                                MsgBox("Register successfully!", MsgBoxStyle.Information)
                            End If
                        Else
                            MsgBox("Password is not correct", MsgBoxStyle.Information)
                        End If
                    End If

                    ' LicenseType is non-local, so a value left over from an earlier action also
                    ' suppresses this message.
                    If LicenseType <> License_Type.LIC_VER And LicenseType <> License_Type.LIC_MULTICO_VER Then

                        MsgBox("You are not authorised for " + System.Reflection.Assembly.GetExecutingAssembly.GetName.Name + ", Please contact Example Vendor Inc.", MsgBoxStyle.Information)

                    End If
                    sqlCmdGetDetails = Nothing

                    ' Closes the product reader if it was opened. On the mismatch exit it was
                    ' already closed.
                    If Not objDatareader Is Nothing Then
                        objDatareader.Close()
                    End If

                    sqlCmdTPForms = Nothing
                End If
            End If

        Catch ex As Exception
            ' Any exception, including the Substring and Split failures above, is logged with the
            ' method name. The writes run outside a transaction, so a server update that completed
            ' before the failure stays in place.
            LogError(ex.Message, "cmdReactivate_Click", True)
        Finally
            ' Finally runs on every exit, including Exit Sub and exceptions, and releases the
            ' command and reader references.
            strSelectQuery = Nothing
            sqlCmdTPForms = Nothing
            sqlCmdGetDetails = Nothing
            ' sqlReaderTPForms is reset here as well, although the update path already closed it.
            sqlReaderTPForms = Nothing

            If Not objDatareader Is Nothing Then
                objDatareader.Close()
            End If
            ' Only the server connection is closed. cnTpForms stays open for the rest of the
            ' program.
            sqlCn.Close()
            ' The dialog always closes, so a user who hits a wrong password has to reopen it to
            ' try again.
            Me.Close()
            ' Restores the default cursor whatever path was taken.
            Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub frmTPCRN_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Cancel As Short = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Reloads the location list every time focus leaves the TPCRN box, even if the text has not
    ''' changed.
    ''' </summary>
    Private Sub txtTPCRN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTPCRN.Leave

        LoadLocation()

    End Sub

    ''' <summary>
    ''' Fills the location combo for the typed TPCRN from the server product table and shows the
    ''' combo and its label. As a side effect it sets the non-local strProductName to the
    ''' ProductName of the last row read.
    ''' </summary>
    Private Sub LoadLocation()
        Dim strSelectQuery As String
        Dim objDatareader As SqlClient.SqlDataReader

        Try

            ' This connection is opened here for the one query.
            Dim sqlCn As New SqlClient.SqlConnection(BrivoTra.TPFormMain.strCnTaxPorIconnect)
            sqlCn.Open()

            If Not System.Reflection.Assembly.GetExecutingAssembly.GetName.Name = "TaxPro EnterPrize" Then
                ' Distinct applies to both columns together, so a location holding two products of
                ' the same family appears twice in the list.
                strSelectQuery = "Select Distinct LocationCode, ProductName From taxpro.[Client Product Info] Where TPCRN = @TPCRN And ProductName Like 'TaxPro Payroll%'"
            Else
                strSelectQuery = "Select Distinct LocationCode, ProductName From taxpro.[Client Product Info] Where TPCRN = @TPCRN And ProductName Like 'TaxPro Enterprize%'"
            End If

            Dim sqlCmdInputMaster As New SqlClient.SqlCommand(strSelectQuery, sqlCn)
            sqlCmdInputMaster.Parameters.Add("@TPCRN", SqlDbType.NVarChar).Value = Me.txtTPCRN.Text
            objDatareader = sqlCmdInputMaster.ExecuteReader()
            ' Clearing first and then adding the placeholder keeps "Select Location" at index 0.
            ' The Reactivate handler relies on that index.
            Me.cboLocation.Items.Clear()
            Me.cboLocation.Items.Add("Select Location")
            While objDatareader.Read
                Me.cboLocation.Items.Add(objDatareader.Item("LocationCode"))
                ' Each row overwrites strProductName, so it ends with the last row's name, or
                ' keeps its old value when no rows are returned.
                strProductName = objDatareader.Item("ProductName")
            End While
            ' Example: three locations make four items, so the placeholder stays selected and the
            ' user must pick one. A single location makes two items and is selected automatically.
            ' No locations leaves only the placeholder.
            If Me.cboLocation.Items.Count > 2 Then
                Me.cboLocation.SelectedIndex = 0
            ElseIf Me.cboLocation.Items.Count = 2 Then
                Me.cboLocation.SelectedIndex = 1
            Else
                Me.cboLocation.SelectedIndex = 0
            End If
            ' The combo and its label are shown only after a load that ran without error.
            Me.cboLocation.Visible = True
            Me.lblLocation.Visible = True

            ' The reader is closed before Exit Sub; Finally still runs and skips the second close
            ' because IsClosed is then True.
            objDatareader.Close()
            Exit Sub

        Catch ex As Exception
            LogError(ex.Message, "LoadLocation", True)
        Finally
            strSelectQuery = Nothing
            ' Guards against a reader that was never created because the open or the query failed,
            ' and against one already closed.
            If Not objDatareader Is Nothing AndAlso Not objDatareader.IsClosed Then
                objDatareader.Close()
            End If

            ' Restores the default cursor whether or not the load succeeded.
            Cursor = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    Private Sub frmTPCRN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
