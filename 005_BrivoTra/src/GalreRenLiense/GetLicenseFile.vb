' Client proxy that calls ten SOAP document-literal operations on a licensing web service over
' HTTP and returns each reply as an XmlNode. Each operation has three parts. A blocking function
' calls Invoke and casts the first result. An Async overload pair calls InvokeAsync with a
' completion callback that is created once and then kept. A private handler repackages the
' completion arguments and raises the matching Completed event. The constructor reads the endpoint
' from application settings. The shadowed Url and UseDefaultCredentials properties share one flag,
' so default credentials switched on automatically for a localhost endpoint are switched off again
' when the URL moves elsewhere, unless a caller set them explicitly.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace GalreRenLiense

    ''' <summary>
    ''' Binds to the GetLicenseFileSoap binding. Each operation's SOAP action, element names and
    ''' namespaces come from its SoapDocumentMethodAttribute, so changing what goes on the wire
    ''' means editing those attributes, not the method bodies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GetLicenseFileSoap", [Namespace]:="http://www.licensing.example/")>  _
    Public Class GetLicenseFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callbacks, one per operation. Each stays Nothing until the first asynchronous
        ''' call of its operation, and that delegate is then reused for every later call on this
        ''' instance.
        ''' </summary>
        Private CallGetLicenseFileOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateGSTINOperationCompleted As System.Threading.SendOrPostCallback

        Private ActivateProductOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTPCRNInfoOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateProfileOperationCompleted As System.Threading.SendOrPostCallback

        Private GenerateTRCRNOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterFreeUserOperationCompleted As System.Threading.SendOrPostCallback

        Private GetRegisteredUserProfileOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateRegisteredUserProfileRequestOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateRegisteredUserProfileOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the constructor's endpoint was
        ''' not local. False only while default credentials were switched on automatically for a
        ''' localhost endpoint, which is the one state in which the Url setter may switch them off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below rather than the base property, so the
            ' credential rule there applies to the configured endpoint too.
            Me.Url = My.MySettings.Default.TaxPro_EnterPrize_TaxProLiense_GetLicenseFile
            ' A non-empty setting that is not an absolute URI makes the System.Uri constructor
            ' inside this check throw, so construction fails here.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter marks the flag true, so the reset on the next line must come
                ' after this assignment. In the other order, the Url setter could never undo these
                ' automatic credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves UseDefaultCredentials at the base default of False.
                ' The flag is set true, so later Url changes never touch credentials on this
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows rather than overrides the base Url. The credential rule below runs only when the
        ''' proxy is reached through a reference typed as this class; code holding it as
        ''' SoapHttpClientProtocol sets the base property directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when leaving an automatically configured
                ' localhost endpoint for a non-local one. Example: the old URL has host localhost
                ' and port 8080, the flag is false, and the new URL names another host, so
                ' credentials go off. AndAlso short-circuits, so the new value is parsed only when
                ' the first two tests pass; a non-absolute new value then throws before the base
                ' URL changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays false. Going
                    ' through Me.UseDefaultCredentials would record the change as a caller's
                    ' choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadowed so that any caller assignment, true or false, is recorded as explicit. From
        ''' then on the Url setter leaves it alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Raised once for each finished asynchronous call of the matching operation. It is
        ''' delivered through the synchronization context captured by InvokeAsync and carries the
        ''' reply, any error, the cancelled state and the caller's userState.
        ''' </summary>
        Public Event CallGetLicenseFileCompleted As CallGetLicenseFileCompletedEventHandler

        Public Event UpdateGSTINCompleted As UpdateGSTINCompletedEventHandler

        Public Event ActivateProductCompleted As ActivateProductCompletedEventHandler

        Public Event GetTPCRNInfoCompleted As GetTPCRNInfoCompletedEventHandler

        Public Event UpdateProfileCompleted As UpdateProfileCompletedEventHandler

        Public Event GenerateTRCRNCompleted As GenerateTRCRNCompletedEventHandler

        Public Event RegisterFreeUserCompleted As RegisterFreeUserCompletedEventHandler

        Public Event GetRegisteredUserProfileCompleted As GetRegisteredUserProfileCompletedEventHandler

        Public Event UpdateRegisteredUserProfileRequestCompleted As UpdateRegisteredUserProfileRequestCompletedEventHandler

        Public Event UpdateRegisteredUserProfileCompleted As UpdateRegisteredUserProfileCompletedEventHandler

        ''' <summary>
        ''' The wire names are pinned to GetLicenseFile and GetLicenseFileResponse while the method
        ''' is called CallGetLicenseFile. Without RequestElementName and ResponseElementName, the
        ''' request element would default to the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetLicenseFile", RequestElementName:="GetLicenseFile", RequestNamespace:="http://www.licensing.example/", ResponseElementName:="GetLicenseFileResponse", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CallGetLicenseFile(ByVal strTPCRN As String, ByVal strLocation As String) As <System.Xml.Serialization.XmlElementAttribute("GetLicenseFileResult")> System.Xml.XmlNode
            ' Invoke looks up this method's SOAP metadata by the name passed, so the string must
            ' equal the method name, not the wire element name. It blocks until the reply arrives
            ' and throws a SoapException when the service returns a fault.
            Dim results() As Object = Me.Invoke("CallGetLicenseFile", New Object() {strTPCRN, strLocation})
            ' With wrapped parameters and no ByRef arguments, the results array holds only the
            ' return value, at index 0.
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        ''' <summary>
        ''' Overload without state: the Completed event for this call carries Nothing as its
        ''' UserState.
        ''' </summary>
        Public Overloads Sub CallGetLicenseFileAsync(ByVal strTPCRN As String, ByVal strLocation As String)
            Me.CallGetLicenseFileAsync(strTPCRN, strLocation, Nothing)
        End Sub

        Public Overloads Sub CallGetLicenseFileAsync(ByVal strTPCRN As String, ByVal strLocation As String, ByVal userState As Object)
            ' The delegate is built on first use and then shared by all later calls of this
            ' operation on the instance.
            If (Me.CallGetLicenseFileOperationCompleted Is Nothing) Then
                Me.CallGetLicenseFileOperationCompleted = AddressOf Me.OnCallGetLicenseFileOperationCompleted
            End If
            ' Returns at once. The base class sends the request in the background and later calls
            ' the cached callback with an InvokeCompletedEventArgs.
            Me.InvokeAsync("CallGetLicenseFile", New Object() {strTPCRN, strLocation}, Me.CallGetLicenseFileOperationCompleted, userState)
        End Sub

        Private Sub OnCallGetLicenseFileOperationCompleted(ByVal arg As Object)
            ' The hidden CallGetLicenseFileCompletedEvent field is Nothing while no handler is
            ' attached. A reply that arrives with no listener is then dropped without building
            ' event arguments, and its Error is seen by no one.
            If (Not (Me.CallGetLicenseFileCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands this callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass unchanged into the operation's own
                ' args type, where handlers read the reply.
                RaiseEvent CallGetLicenseFileCompleted(Me, New CallGetLicenseFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No element names are given here, so the request and response elements follow the method
        ''' name: UpdateGSTIN and UpdateGSTINResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateGSTIN", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateGSTIN(ByVal strTPCRN As String, ByVal strGSTIN As String) As System.Xml.XmlNode
            ' Invoke matches the array to this method's parameters by position, so the order here
            ' must follow the signature; otherwise values are serialized under the wrong element
            ' names.
            Dim results() As Object = Me.Invoke("UpdateGSTIN", New Object() {strTPCRN, strGSTIN})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub UpdateGSTINAsync(ByVal strTPCRN As String, ByVal strGSTIN As String)
            Me.UpdateGSTINAsync(strTPCRN, strGSTIN, Nothing)
        End Sub

        Public Overloads Sub UpdateGSTINAsync(ByVal strTPCRN As String, ByVal strGSTIN As String, ByVal userState As Object)
            If (Me.UpdateGSTINOperationCompleted Is Nothing) Then
                Me.UpdateGSTINOperationCompleted = AddressOf Me.OnUpdateGSTINOperationCompleted
            End If
            ' Same asynchronous path as CallGetLicenseFileAsync, using this operation's own cached
            ' callback and event.
            Me.InvokeAsync("UpdateGSTIN", New Object() {strTPCRN, strGSTIN}, Me.UpdateGSTINOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateGSTINOperationCompleted(ByVal arg As Object)
            ' As with the other handlers, a reply with no attached UpdateGSTINCompleted handler is
            ' discarded.
            If (Not (Me.UpdateGSTINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateGSTINCompleted(Me, New UpdateGSTINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/ActivateProduct", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateProduct(ByVal strTPCRN As String, ByVal strPassword As String, ByVal strLocation As String, ByVal strProductName As String, ByVal strSiteKey As String, ByVal strClientPCName As String) As System.Xml.XmlNode
            ' The six strings become child elements of the request in this order; strTPCRN comes
            ' first, as in the other TPCRN-based operations.
            Dim results() As Object = Me.Invoke("ActivateProduct", New Object() {strTPCRN, strPassword, strLocation, strProductName, strSiteKey, strClientPCName})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub ActivateProductAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal strLocation As String, ByVal strProductName As String, ByVal strSiteKey As String, ByVal strClientPCName As String)
            Me.ActivateProductAsync(strTPCRN, strPassword, strLocation, strProductName, strSiteKey, strClientPCName, Nothing)
        End Sub

        Public Overloads Sub ActivateProductAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal strLocation As String, ByVal strProductName As String, ByVal strSiteKey As String, ByVal strClientPCName As String, ByVal userState As Object)
            If (Me.ActivateProductOperationCompleted Is Nothing) Then
                Me.ActivateProductOperationCompleted = AddressOf Me.OnActivateProductOperationCompleted
            End If
            ' The argument array must list the same six values in the same order as the blocking
            ' call above.
            Me.InvokeAsync("ActivateProduct", New Object() {strTPCRN, strPassword, strLocation, strProductName, strSiteKey, strClientPCName}, Me.ActivateProductOperationCompleted, userState)
        End Sub

        Private Sub OnActivateProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateProductCompleted(Me, New ActivateProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetTPCRNInfo", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTPCRNInfo(ByVal strTPCRN As String, ByVal strPassword As String) As System.Xml.XmlNode
            ' Sends only the TPCRN and password pair; the reply node is returned as received,
            ' without inspection.
            Dim results() As Object = Me.Invoke("GetTPCRNInfo", New Object() {strTPCRN, strPassword})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub GetTPCRNInfoAsync(ByVal strTPCRN As String, ByVal strPassword As String)
            Me.GetTPCRNInfoAsync(strTPCRN, strPassword, Nothing)
        End Sub

        Public Overloads Sub GetTPCRNInfoAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal userState As Object)
            If (Me.GetTPCRNInfoOperationCompleted Is Nothing) Then
                Me.GetTPCRNInfoOperationCompleted = AddressOf Me.OnGetTPCRNInfoOperationCompleted
            End If
            ' Uses the GetTPCRNInfo callback, so results surface through GetTPCRNInfoCompleted.
            Me.InvokeAsync("GetTPCRNInfo", New Object() {strTPCRN, strPassword}, Me.GetTPCRNInfoOperationCompleted, userState)
        End Sub

        Private Sub OnGetTPCRNInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTPCRNInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTPCRNInfoCompleted(Me, New GetTPCRNInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateProfile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProfile(ByVal strTPCRN As String, ByVal strPassword As String, ByVal objProfileInfo As ProfileInfo) As System.Xml.XmlNode
            ' XmlSerializer writes objProfileInfo from the public members of ProfileInfo, so its
            ' shape on the wire follows that class's definition.
            Dim results() As Object = Me.Invoke("UpdateProfile", New Object() {strTPCRN, strPassword, objProfileInfo})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub UpdateProfileAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal objProfileInfo As ProfileInfo)
            Me.UpdateProfileAsync(strTPCRN, strPassword, objProfileInfo, Nothing)
        End Sub

        Public Overloads Sub UpdateProfileAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal objProfileInfo As ProfileInfo, ByVal userState As Object)
            If (Me.UpdateProfileOperationCompleted Is Nothing) Then
                Me.UpdateProfileOperationCompleted = AddressOf Me.OnUpdateProfileOperationCompleted
            End If
            ' The ProfileInfo object is serialized when the request is sent in the background, not
            ' at this call.
            Me.InvokeAsync("UpdateProfile", New Object() {strTPCRN, strPassword, objProfileInfo}, Me.UpdateProfileOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateProfileCompleted(Me, New UpdateProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GenerateTRCRN", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateTRCRN(ByVal strPassword As String, ByVal strState As String) As System.Xml.XmlNode
            ' Unlike most operations here, no TPCRN is sent; the request carries only the password
            ' and state strings.
            Dim results() As Object = Me.Invoke("GenerateTRCRN", New Object() {strPassword, strState})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub GenerateTRCRNAsync(ByVal strPassword As String, ByVal strState As String)
            Me.GenerateTRCRNAsync(strPassword, strState, Nothing)
        End Sub

        Public Overloads Sub GenerateTRCRNAsync(ByVal strPassword As String, ByVal strState As String, ByVal userState As Object)
            If (Me.GenerateTRCRNOperationCompleted Is Nothing) Then
                Me.GenerateTRCRNOperationCompleted = AddressOf Me.OnGenerateTRCRNOperationCompleted
            End If
            ' Completion is reported through GenerateTRCRNCompleted with the caller's userState.
            Me.InvokeAsync("GenerateTRCRN", New Object() {strPassword, strState}, Me.GenerateTRCRNOperationCompleted, userState)
        End Sub

        Private Sub OnGenerateTRCRNOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateTRCRNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateTRCRNCompleted(Me, New GenerateTRCRNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/RegisterFreeUser", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterFreeUser(ByVal strEmail As String, ByVal strMobile As String, ByVal strProductCode As String, ByVal strSitekey As String, ByVal strPCName As String) As System.Xml.XmlNode
            ' Five strings, keyed by email and mobile rather than by TPCRN, are sent in signature
            ' order.
            Dim results() As Object = Me.Invoke("RegisterFreeUser", New Object() {strEmail, strMobile, strProductCode, strSitekey, strPCName})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub RegisterFreeUserAsync(ByVal strEmail As String, ByVal strMobile As String, ByVal strProductCode As String, ByVal strSitekey As String, ByVal strPCName As String)
            Me.RegisterFreeUserAsync(strEmail, strMobile, strProductCode, strSitekey, strPCName, Nothing)
        End Sub

        Public Overloads Sub RegisterFreeUserAsync(ByVal strEmail As String, ByVal strMobile As String, ByVal strProductCode As String, ByVal strSitekey As String, ByVal strPCName As String, ByVal userState As Object)
            If (Me.RegisterFreeUserOperationCompleted Is Nothing) Then
                Me.RegisterFreeUserOperationCompleted = AddressOf Me.OnRegisterFreeUserOperationCompleted
            End If
            ' The array order must match the blocking RegisterFreeUser call above.
            Me.InvokeAsync("RegisterFreeUser", New Object() {strEmail, strMobile, strProductCode, strSitekey, strPCName}, Me.RegisterFreeUserOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterFreeUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterFreeUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterFreeUserCompleted(Me, New RegisterFreeUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetRegisteredUserProfile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRegisteredUserProfile(ByVal strMobile As String) As System.Xml.XmlNode
            ' The only argument is the mobile number, so the reply depends on that one value.
            Dim results() As Object = Me.Invoke("GetRegisteredUserProfile", New Object() {strMobile})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub GetRegisteredUserProfileAsync(ByVal strMobile As String)
            Me.GetRegisteredUserProfileAsync(strMobile, Nothing)
        End Sub

        Public Overloads Sub GetRegisteredUserProfileAsync(ByVal strMobile As String, ByVal userState As Object)
            If (Me.GetRegisteredUserProfileOperationCompleted Is Nothing) Then
                Me.GetRegisteredUserProfileOperationCompleted = AddressOf Me.OnGetRegisteredUserProfileOperationCompleted
            End If
            ' Results surface through GetRegisteredUserProfileCompleted.
            Me.InvokeAsync("GetRegisteredUserProfile", New Object() {strMobile}, Me.GetRegisteredUserProfileOperationCompleted, userState)
        End Sub

        Private Sub OnGetRegisteredUserProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRegisteredUserProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRegisteredUserProfileCompleted(Me, New GetRegisteredUserProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateRegisteredUserProfileRequest", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRegisteredUserProfileRequest(ByVal strMobile As String) As System.Xml.XmlNode
            ' Takes only the mobile number; the wire element names follow the method name.
            Dim results() As Object = Me.Invoke("UpdateRegisteredUserProfileRequest", New Object() {strMobile})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub UpdateRegisteredUserProfileRequestAsync(ByVal strMobile As String)
            Me.UpdateRegisteredUserProfileRequestAsync(strMobile, Nothing)
        End Sub

        Public Overloads Sub UpdateRegisteredUserProfileRequestAsync(ByVal strMobile As String, ByVal userState As Object)
            If (Me.UpdateRegisteredUserProfileRequestOperationCompleted Is Nothing) Then
                Me.UpdateRegisteredUserProfileRequestOperationCompleted = AddressOf Me.OnUpdateRegisteredUserProfileRequestOperationCompleted
            End If
            ' Uses its own cached callback, separate from the one for UpdateRegisteredUserProfile
            ' below.
            Me.InvokeAsync("UpdateRegisteredUserProfileRequest", New Object() {strMobile}, Me.UpdateRegisteredUserProfileRequestOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateRegisteredUserProfileRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateRegisteredUserProfileRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRegisteredUserProfileRequestCompleted(Me, New UpdateRegisteredUserProfileRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateRegisteredUserProfile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRegisteredUserProfile(ByVal strMobile As String, ByVal strOTP As String, ByVal objUserProfile As FreeLicenseRegisteredUser) As System.Xml.XmlNode
            ' Sends strOTP beside the mobile number, with a FreeLicenseRegisteredUser object that
            ' XmlSerializer writes from that class's public members.
            Dim results() As Object = Me.Invoke("UpdateRegisteredUserProfile", New Object() {strMobile, strOTP, objUserProfile})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        Public Overloads Sub UpdateRegisteredUserProfileAsync(ByVal strMobile As String, ByVal strOTP As String, ByVal objUserProfile As FreeLicenseRegisteredUser)
            Me.UpdateRegisteredUserProfileAsync(strMobile, strOTP, objUserProfile, Nothing)
        End Sub

        Public Overloads Sub UpdateRegisteredUserProfileAsync(ByVal strMobile As String, ByVal strOTP As String, ByVal objUserProfile As FreeLicenseRegisteredUser, ByVal userState As Object)
            If (Me.UpdateRegisteredUserProfileOperationCompleted Is Nothing) Then
                Me.UpdateRegisteredUserProfileOperationCompleted = AddressOf Me.OnUpdateRegisteredUserProfileOperationCompleted
            End If
            ' As with UpdateProfileAsync, the object argument is serialized only when the
            ' background request is sent.
            Me.InvokeAsync("UpdateRegisteredUserProfile", New Object() {strMobile, strOTP, objUserProfile}, Me.UpdateRegisteredUserProfileOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateRegisteredUserProfileOperationCompleted(ByVal arg As Object)
            ' The hidden event field guards this handler the same way as the other nine.
            If (Not (Me.UpdateRegisteredUserProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRegisteredUserProfileCompleted(Me, New UpdateRegisteredUserProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The base CancelAsync is protected, so shadowing it with a Public method is what lets
        ''' callers cancel the pending asynchronous call registered under this userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Returns True only for an absolute URL whose host text is localhost, in any letter case,
        ''' and whose port is 1024 or above. Nothing and empty give False without parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other string must parse as an absolute URI, or this constructor throws and the
            ' exception reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace
