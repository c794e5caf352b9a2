Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Imports PrideTor
Imports Newtonsoft.Json
Imports RestSharp
Imports RestSharp.Extensions
Imports RestSharp.Extensions.MonoHttp
Imports System.Text.RegularExpressions

''' <summary>
''' Registers a free product licence using a one-time password (OTP) from a web API, keyed by mobile
''' number and e-mail. Load fills in and locks fields from shared variables that hold earlier
''' registration values. The send button calls GetOTP, shows the new-client fields when the server
''' does not know the user, and unlocks the OTP box. The verify button posts a RegisterProduct
''' record to RegisterFreeProduct and, on success, saves encrypted settings through TPFormMain
''' before closing. The blnProductRegistered flag links these steps: if the form closes while it is
''' False, the whole application ends.
''' </summary>
Public Class frmRegisterFreeLicense
    Dim blnProductRegistered As Boolean
    Public RegAPIBaseUrl As String = "https://register.example"
    Private Sub frmRegisterFreeLicense_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' End stops the whole process instead of returning to whoever opened this form, so the
        ' flag must be True before any planned Close.
        If blnProductRegistered = False Then
            End
        End If
    End Sub

    Private Sub frmRegisterFreeLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error during load is shown in a message box, then Resume L0 exits normally, so the
        ' form still opens.
        On Error GoTo L1

        blnProductRegistered = False
        grpNewClientInfo.Visible = False
        If strRegisteredEmailID <> "" Then
            txtEmail.Text = strRegisteredEmailID
            txtEmail.ReadOnly = True
        End If
        If strRegisteredMobileNo <> "" Then
            mskMobileNo.Text = strRegisteredMobileNo
            mskMobileNo.ReadOnly = True
        End If
        ' strLastOTPReceived is set when an OTP is verified, so reopening the form after a verify
        ' attempt lets the user type the OTP again.
        If strLastOTPReceived <> "" Then
            txtOTP.ReadOnly = False
        Else
            txtOTP.ReadOnly = True
        End If
        ' This setting is process-wide and limits later ServicePointManager-based connections to
        ' TLS 1.0, 1.1 or 1.2.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls
L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegisterFreeLicense_Load : " & Err.Description)
        Resume L0
    End Sub
    Public Function AcceptAllCertifications(ByVal sender As System.Object, ByVal certification As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Returns True only when there are no policy errors, so a name mismatch or a chain problem
        ' rejects the connection, just as default validation would.
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function
    Private Sub btnRegisterForFreeLicense_Click(sender As Object, e As EventArgs) Handles btnRegisterForFreeLicenseAndSendOTP.Click
        Try
            txtLog.Text = ""
            ' The pattern is unanchored, so it passes when a 6–9 digit followed by nine more
            ' digits appears anywhere in the text, e.g. 9876543210.
            If Not Regex.Match(mskMobileNo.Text, "[6-9]{1}[0-9]{9}").Success Then
                txtLog.Text = "Please Provide Valid Mobile No."
                mskMobileNo.Focus()
                Exit Sub
            End If
            ' Encoding stops characters such as + or & in the e-mail from changing the query
            ' string.
            Dim encodedUserID = HttpUtility.UrlEncode(txtEmail.Text)
            Dim strEncodedPassword = HttpUtility.UrlEncode(txtClientPassword.Text)

            ' The callback is global to the process, so it is assigned again before each request
            ' rather than once per form.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications

            ' The product code is fixed and must match the one sent on verify.
            Dim restclient = New RestClient(RegAPIBaseUrl & "/API/ProductRegistration/GetOTP?UserID=" & encodedUserID & "&MobileNo=" & mskMobileNo.Text & "&ProductCode=TPENTERPRIZE")
            Dim request = New RestRequest(Method.GET)
            request.AddHeader("Content-Type", "application/json; charset=utf-8")
            request.RequestFormat = DataFormat.Json
            Dim response As IRestResponse = restclient.Execute(request)
            If response.StatusCode = HttpStatusCode.OK Then
                Dim GetOTPResp = JsonConvert.DeserializeObject(Of TxnOTPResp)(response.Content)
                If GetOTPResp.IsSuccess Then
                    ' The name, city and state fields appear only for users the server does not
                    ' know; known users verify with just e-mail, mobile number and OTP.
                    If Not GetOTPResp.IsUserExist Then
                        grpNewClientInfo.Visible = True
                        grpRegisterProduct.Visible = True
                    End If
                    txtOTP.ReadOnly = False
                    txtLog.Text = GetOTPResp.ResponseMsg
                Else
                    txtLog.Text = GetOTPResp.ResponseMsg
                End If
            Else
                txtLog.Text = response.StatusDescription
            End If
        Catch ex As Exception
            txtLog.Text = "Error at GetOTP : " & ex.Message
        End Try
    End Sub

    Private Sub btnVerifyOTP_Click(sender As Object, e As EventArgs) Handles btnVerifyOTP.Click
        Try
            If Not Regex.Match(mskMobileNo.Text, "[6-9]{1}[0-9]{9}").Success Then
                txtLog.Text = "Error : Please Provide Valid Mobile No."
                Exit Sub
            End If
            If Not Regex.Match(txtEmail.Text, "([\.a-zA-Z0-9_\-])+@([a-zA-Z0-9_\-])+(([a-zA-Z0-9_\-])*\.([a-zA-Z0-9_\-])+)+").Success Then
                txtLog.Text = "Error : Please Provide Valid e-Mail ID."
                Exit Sub
            End If
            Dim bRegisterProduct As New RegisterProduct
            bRegisterProduct.UserID = txtEmail.Text
            bRegisterProduct.Password = txtClientPassword.Text
            bRegisterProduct.ClientName = txtClientName.Text
            bRegisterProduct.City = txtClientCity.Text
            bRegisterProduct.StateName = cboState.Text
            ' The site key and machine name tie this registration to the current machine.
            bRegisterProduct.SiteKey = LicenseKey.GetServerBoundSiteKey
            bRegisterProduct.MachineName = Environment.MachineName
            bRegisterProduct.OTP = txtOTP.Text
            bRegisterProduct.MobileNo = mskMobileNo.Text
            bRegisterProduct.ProductCode = "TPENTERPRIZE"
            ' Saved before the request so the OTP box stays editable on reopen even if
            ' verification fails.
            strLastOTPReceived = txtOTP.Text
            TPFormMain.AddUpdateApplicationSetting("LastOTPReceived", EncryptString(txtOTP.Text))

            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications

            Dim restclient = New RestClient(RegAPIBaseUrl & "/API/ProductRegistration/RegisterFreeProduct")
            Dim request = New RestRequest(Method.POST)
            request.AddHeader("Content-Type", "application/json; charset=utf-8")
            request.RequestFormat = DataFormat.Json
            request.AddBody(bRegisterProduct)
            Dim response As IRestResponse = restclient.Execute(request)
            If response.StatusCode = HttpStatusCode.OK Then
                Dim RegisterLicenseResp = JsonConvert.DeserializeObject(Of RegisterProductResp)(response.Content)
                If RegisterLicenseResp.IsSuccess Then
                    txtLog.Text = RegisterLicenseResp.ResponseMsg
                    ' Set before Me.Close so that FormClosing does not end the application.
                    blnProductRegistered = True
                    TPFormMain.AddUpdateApplicationSetting("RegisteredMobileNo", EncryptString(mskMobileNo.Text))
                    strRegisteredMobileNo = mskMobileNo.Text
                    TPFormMain.AddUpdateApplicationSetting("RegisterEmailID", EncryptString(txtEmail.Text))
                    TPFormMain.AddUpdateApplicationSetting("Flag", EncryptString("Yes"))
                    TPFormMain.AddUpdateApplicationSetting("LastOTPReceived", EncryptString(strLastOTPReceived))
                    MessageBox.Show("Product Registered Successfully. OTP Verified")
                    Me.Close()
                Else
                    txtLog.Text = RegisterLicenseResp.ResponseMsg
                End If
            End If
        Catch ex As Exception
            txtLog.Text = "Error at GetOTP : " & ex.Message
        End Try
    End Sub

    Private Sub btnExistingUser_Click(sender As Object, e As EventArgs) Handles btnExistingUser.Click
        ' Marks the form as done so that closing it does not end the application.
        blnProductRegistered = True
        If strRegConnectionString <> "" Then
            ' Closing the default instance first means ShowDialog opens it fresh and modal; it
            ' runs only when a registration connection string is set.
            frmRegistrationNew.Close()
            frmRegistrationNew.ShowDialog()
        End If
        Me.Close()
    End Sub
End Class
