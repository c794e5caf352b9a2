' Wraps a remote SOAP service as a client object with ten operations, each offered as a blocking
' call and as an event-based asynchronous call. A blocking call packs its arguments positionally
' into an object array, hands them to the base protocol's Invoke, and casts the first returned
' element to an XmlNode. An asynchronous call creates and caches a completion delegate on first
' use and starts InvokeAsync. That delegate later turns the base completion data into an
' operation-specific event. The constructor reads the endpoint from application settings, and the
' shadowed Url and UseDefaultCredentials properties share one flag so default credentials switched
' on for a localhost endpoint are dropped when the address moves elsewhere, unless the caller set
' them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UpdateGSTIN
    
    ''' <summary>
    ''' The binding attribute gives the default XML namespace, which each per-method SOAP attribute
    ''' below repeats for its request and response elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GetLicenseFileSoap", [Namespace]:="http://www.licensing.example/")>  _
    Public Class GetLicenseFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field here caches the completion delegate for one operation. It
        ''' starts as Nothing, is filled on the first asynchronous call of that operation, and is
        ''' reused afterwards.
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
        ''' True once the caller has assigned UseDefaultCredentials through this class, or when the
        ''' constructor found a non-local endpoint; the Url setter reads it to decide whether it may
        ''' clear default credentials by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The assignment runs through the shadowed Url setter below, so its credential rule
            ' already applies; at this point the flag still holds its default of False.
            Me.Url = My.MySettings.Default.TaxPro_EnterPrize_UpdateGSTIN_GetLicenseFile
            ' For a localhost endpoint on port 1024 or above, default credentials are switched on
            ' but recorded as not chosen by the caller, so a later move to a non-local address may
            ' switch them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the previous line: the UseDefaultCredentials setter has just set
                ' the flag to True, and this resets it to False so the choice counts as automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint leaves credentials at the base default and marks them
                ' explicit, which stops the Url setter from ever clearing them by itself.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows rather than Overrides, so this logic runs only when the client is used
        ''' through a variable of this class; code holding it as the base protocol type sets the
        ''' base Url directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three hold: the current address is
                ' local, the caller never set UseDefaultCredentials, and the new address is not
                ' local. Example: moving from localhost port 8080 to a remote host clears them,
                ' while moving from localhost:8080 to localhost:9090 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check must compare against the old
                ' address still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, marks the choice as the caller's and
                ' turns off the automatic clearing in the Url setter for the rest of this object's
                ' life.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised when the matching Async call finishes. VB backs each event with a
        ''' hidden field named with an Event suffix, which the completion handlers test for Nothing
        ''' before raising.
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
        ''' The method is named CallGetLicenseFile, but RequestElementName maps it to the
        ''' GetLicenseFile element on the wire, and the GetLicenseFileResult child of the response
        ''' is read back as the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetLicenseFile", RequestElementName:="GetLicenseFile", RequestNamespace:="http://www.licensing.example/", ResponseElementName:="GetLicenseFileResponse", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CallGetLicenseFile(ByVal strTPCRN As String, ByVal strLocation As String) As <System.Xml.Serialization.XmlElementAttribute("GetLicenseFileResult")> System.Xml.XmlNode
            ' Invoke finds this method's SOAP attribute by the name string, so the string must
            ' match the method name; a SOAP fault from the service comes back as a thrown
            ' SoapException.
            Dim results() As Object = Me.Invoke("CallGetLicenseFile", New Object() {strTPCRN, strLocation})
            ' Element 0 holds the deserialized return value; CType passes Nothing through, so a
            ' response without a result element yields Nothing.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state, so this completion cannot be told apart from other
        ''' concurrent calls that also pass Nothing.
        ''' </summary>
        Public Overloads Sub CallGetLicenseFileAsync(ByVal strTPCRN As String, ByVal strLocation As String)
            Me.CallGetLicenseFileAsync(strTPCRN, strLocation, Nothing)
        End Sub
        
        Public Overloads Sub CallGetLicenseFileAsync(ByVal strTPCRN As String, ByVal strLocation As String, ByVal userState As Object)
            ' Creates the delegate only on the first asynchronous call and keeps it in the field
            ' for later ones.
            If (Me.CallGetLicenseFileOperationCompleted Is Nothing) Then
                Me.CallGetLicenseFileOperationCompleted = AddressOf Me.OnCallGetLicenseFileOperationCompleted
            End If
            ' Returns at once; the base class sends the request and later calls the cached
            ' delegate with an InvokeCompletedEventArgs, normally through the synchronization
            ' context captured when the call started.
            MyBase.InvokeAsync("CallGetLicenseFile", New Object() {strTPCRN, strLocation}, Me.CallGetLicenseFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The argument arrives typed as Object, so the cast below relies on the base class passing
        ''' an InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnCallGetLicenseFileOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field, so when nobody has subscribed no event args
            ' are built and the completion is dropped.
            If (Not (Me.CallGetLicenseFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged; an exception
                ' from the call arrives in Error instead of being thrown on this path.
                RaiseEvent CallGetLicenseFileCompleted(Me, New CallGetLicenseFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No RequestElementName is given, so the request element takes the method name and the
        ''' response element defaults to that name with Response appended.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateGSTIN", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateGSTIN(ByVal strTPCRN As String, ByVal strGSTIN As String) As System.Xml.XmlNode
            ' The two strings go out in this order; swapping them would send the strGSTIN value
            ' under the strTPCRN element.
            Dim results() As Object = Me.Invoke("UpdateGSTIN", New Object() {strTPCRN, strGSTIN})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub UpdateGSTINAsync(ByVal strTPCRN As String, ByVal strGSTIN As String)
            Me.UpdateGSTINAsync(strTPCRN, strGSTIN, Nothing)
        End Sub
        
        Public Overloads Sub UpdateGSTINAsync(ByVal strTPCRN As String, ByVal strGSTIN As String, ByVal userState As Object)
            ' Same lazy caching as the other operations: one delegate for all UpdateGSTIN calls on
            ' this instance.
            If (Me.UpdateGSTINOperationCompleted Is Nothing) Then
                Me.UpdateGSTINOperationCompleted = AddressOf Me.OnUpdateGSTINOperationCompleted
            End If
            MyBase.InvokeAsync("UpdateGSTIN", New Object() {strTPCRN, strGSTIN}, Me.UpdateGSTINOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateGSTINOperationCompleted(ByVal arg As Object)
            ' No subscribers means the result of this asynchronous call is discarded.
            If (Not (Me.UpdateGSTINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateGSTINCompleted(Me, New UpdateGSTINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/ActivateProduct", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateProduct(ByVal strTPCRN As String, ByVal strPassword As String, ByVal strLocation As String, ByVal strProductName As String, ByVal strSiteKey As String, ByVal strClientPCName As String) As System.Xml.XmlNode
            ' The six values must match the method's parameters in order and count, since Invoke
            ' maps them to the SOAP elements positionally; no argument is checked here before
            ' sending.
            Dim results() As Object = Me.Invoke("ActivateProduct", New Object() {strTPCRN, strPassword, strLocation, strProductName, strSiteKey, strClientPCName})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub ActivateProductAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal strLocation As String, ByVal strProductName As String, ByVal strSiteKey As String, ByVal strClientPCName As String)
            Me.ActivateProductAsync(strTPCRN, strPassword, strLocation, strProductName, strSiteKey, strClientPCName, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState identifies this call in the completion event and is the key CancelAsync uses
        ''' to find it.
        ''' </summary>
        Public Overloads Sub ActivateProductAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal strLocation As String, ByVal strProductName As String, ByVal strSiteKey As String, ByVal strClientPCName As String, ByVal userState As Object)
            If (Me.ActivateProductOperationCompleted Is Nothing) Then
                Me.ActivateProductOperationCompleted = AddressOf Me.OnActivateProductOperationCompleted
            End If
            MyBase.InvokeAsync("ActivateProduct", New Object() {strTPCRN, strPassword, strLocation, strProductName, strSiteKey, strClientPCName}, Me.ActivateProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateProductOperationCompleted(ByVal arg As Object)
            ' Like the other handlers, this builds event args only when the event has at least one
            ' handler attached.
            If (Not (Me.ActivateProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateProductCompleted(Me, New ActivateProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetTPCRNInfo", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTPCRNInfo(ByVal strTPCRN As String, ByVal strPassword As String) As System.Xml.XmlNode
            ' Sends the identifier and password as plain string elements of the wrapped request.
            Dim results() As Object = Me.Invoke("GetTPCRNInfo", New Object() {strTPCRN, strPassword})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetTPCRNInfoAsync(ByVal strTPCRN As String, ByVal strPassword As String)
            Me.GetTPCRNInfoAsync(strTPCRN, strPassword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call reuses the same cached delegate, so several GetTPCRNInfo calls can be pending
        ''' at once and are told apart only by their userState.
        ''' </summary>
        Public Overloads Sub GetTPCRNInfoAsync(ByVal strTPCRN As String, ByVal strPassword As String, ByVal userState As Object)
            If (Me.GetTPCRNInfoOperationCompleted Is Nothing) Then
                Me.GetTPCRNInfoOperationCompleted = AddressOf Me.OnGetTPCRNInfoOperationCompleted
            End If
            MyBase.InvokeAsync("GetTPCRNInfo", New Object() {strTPCRN, strPassword}, Me.GetTPCRNInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTPCRNInfoOperationCompleted(ByVal arg As Object)
            ' The cast below fails if the completion argument is not an InvokeCompletedEventArgs.
            If (Not (Me.GetTPCRNInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTPCRNInfoCompleted(Me, New GetTPCRNInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' objProfileInfo is serialized by XmlSerializer into its own child element, so only its
        ''' serializable public members reach the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateProfile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProfile(ByVal strTPCRN As String, ByVal strPassword As String, ByVal objProfileInfo As ProfileInfo) As System.Xml.XmlNode
            ' The profile object is the third array element, matching its parameter position.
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
            ' The same ProfileInfo instance is handed to InvokeAsync; changes made to it after
            ' this call returns may or may not be seen depending on when serialization happens.
            MyBase.InvokeAsync("UpdateProfile", New Object() {strTPCRN, strPassword, objProfileInfo}, Me.UpdateProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateProfileOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before casting, so the cast is skipped when nobody listens.
            If (Not (Me.UpdateProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateProfileCompleted(Me, New UpdateProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike most operations this one sends no strTPCRN; its first argument is the password
        ''' and its second the state.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GenerateTRCRN", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateTRCRN(ByVal strPassword As String, ByVal strState As String) As System.Xml.XmlNode
            ' Array order follows the parameters: password first, state second.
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
            ' Starts the request and returns without waiting; the outcome arrives only through
            ' GenerateTRCRNCompleted.
            MyBase.InvokeAsync("GenerateTRCRN", New Object() {strPassword, strState}, Me.GenerateTRCRNOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateTRCRNOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateTRCRNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateTRCRNCompleted(Me, New GenerateTRCRNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/RegisterFreeUser", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterFreeUser(ByVal strEmail As String, ByVal strMobile As String, ByVal strProductCode As String, ByVal strSitekey As String, ByVal strPCName As String) As System.Xml.XmlNode
            ' Five strings in parameter order: email, mobile, product code, site key and PC name.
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
            ' The completion for this call is routed through OnRegisterFreeUserOperationCompleted
            ' by way of the cached delegate.
            MyBase.InvokeAsync("RegisterFreeUser", New Object() {strEmail, strMobile, strProductCode, strSitekey, strPCName}, Me.RegisterFreeUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterFreeUserOperationCompleted(ByVal arg As Object)
            ' As with every handler here, nothing is raised when the event has no handlers.
            If (Not (Me.RegisterFreeUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterFreeUserCompleted(Me, New RegisterFreeUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetRegisteredUserProfile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRegisteredUserProfile(ByVal strMobile As String) As System.Xml.XmlNode
            ' A one-element array is still needed, since Invoke always takes the parameter list as
            ' an array.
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
            ' Passing the same mobile value in several concurrent calls is allowed; only userState
            ' separates them in the completion event.
            MyBase.InvokeAsync("GetRegisteredUserProfile", New Object() {strMobile}, Me.GetRegisteredUserProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRegisteredUserProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRegisteredUserProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRegisteredUserProfileCompleted(Me, New GetRegisteredUserProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateRegisteredUserProfileRequest", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRegisteredUserProfileRequest(ByVal strMobile As String) As System.Xml.XmlNode
            ' Takes only the mobile number; the strOTP value later sent to
            ' UpdateRegisteredUserProfile is not produced by this client.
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
            ' The completion event reports this call's XmlNode result, or its error, through
            ' UpdateRegisteredUserProfileRequestCompleted.
            MyBase.InvokeAsync("UpdateRegisteredUserProfileRequest", New Object() {strMobile}, Me.UpdateRegisteredUserProfileRequestOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateRegisteredUserProfileRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateRegisteredUserProfileRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRegisteredUserProfileRequestCompleted(Me, New UpdateRegisteredUserProfileRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UpdateRegisteredUserProfile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRegisteredUserProfile(ByVal strMobile As String, ByVal strOTP As String, ByVal objUserProfile As FreeLicenseRegisteredUser) As System.Xml.XmlNode
            ' The OTP is sent alongside the mobile number and the serialized
            ' FreeLicenseRegisteredUser object, in that order.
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
            ' Passes the profile object positionally as the third argument, matching the
            ' synchronous form.
            MyBase.InvokeAsync("UpdateRegisteredUserProfile", New Object() {strMobile, strOTP, objUserProfile}, Me.UpdateRegisteredUserProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateRegisteredUserProfileOperationCompleted(ByVal arg As Object)
            ' The event args built below carry the raw Results array rather than a typed value.
            If (Not (Me.UpdateRegisteredUserProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRegisteredUserProfileCompleted(Me, New UpdateRegisteredUserProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base method: the pending asynchronous call started with the same
        ''' userState is cancelled, and its completion event then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts an address as local only when its host name is localhost, compared ignoring case,
        ''' and its port is 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing address counts as not local and never reaches the Uri parse.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor needs an absolute address; a relative or malformed string throws
            ' UriFormatException here, which then comes out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is taken from the address or its scheme default, so an http address on
            ' localhost with no port gets 80 and is not local, while localhost:8080 is. A numeric
            ' loopback address fails the host name test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
