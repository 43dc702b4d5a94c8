' Acts as a SOAP client proxy on SoapHttpClientProtocol. Each remote operation has a blocking
' function that passes the operation name and an ordered argument array to Invoke and casts the
' first result. Each also has two Async overloads that pass the same array to InvokeAsync with a
' cached callback. That callback wraps the InvokeCompletedEventArgs in a typed args object and
' raises the matching Completed event. Operations marked SoapHeader("AuthHeaderValue") also send
' the AuthHeaderValue property as a SOAP header, so it must be set before those calls. The Url and
' UseDefaultCredentials shadows share one flag, which keeps constructor-enabled default
' credentials only while the endpoint stays a localhost address on port 1024 or higher.
Imports System.Threading
Namespace fenroria.pr.gobierno.hacienda.hws
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="EtieServicesSoap", [Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
Public Class EtieServices
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each OperationCompleted field caches the delegate that InvokeAsync calls back for one
    ''' operation. It stays Nothing until that operation's first async call creates it, and every
    ''' later async call of that operation reuses it.
    ''' </summary>
    Private LoginSofwareProviderOperationCompleted As System.Threading.SendOrPostCallback
    
    Private LoginOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Backing store for the SOAP header sent with every method marked
    ''' SoapHeader("AuthHeaderValue"). It stays Nothing until a caller assigns AuthHeaderValue, and
    ''' the same object goes out with each such call until it is replaced.
    ''' </summary>
    Private authHeaderValueField As AuthHeader
    
    Private UploadOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UploadIVUOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CitizenRegistrationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CitizenPINRegistrationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IVUMerchantRegistrationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IVUQuerySingleFormStatusOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IVUQueryAllFormsStatusOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTaxFormConfirmationNumber_oldOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTaxFormConfirmationNumberOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TestEventLogOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' False only while the constructor itself has turned on default credentials for a local
    ''' endpoint. It becomes True once a caller sets UseDefaultCredentials, or when the configured
    ''' endpoint was not local. The Url setter reads it to decide whether it may switch default
    ''' credentials off again.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' Every instance starts at the endpoint of its setting (App.config) until a caller assigns Url.
        Me.Url = Global.My.MySettings.Default.efile_pr_gobierno_hacienda_hws_EtieServices
        ' A localhost endpoint on a high port gets default credentials automatically, but the flag
        ' records that nobody asked for them, so a later move to another host can undo this.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Goes through the shadowed setter, which sets the flag to True. The next line must
            ' therefore come after it; in the reverse order the flag would end up True, and later
            ' Url changes would leave default credentials on.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For any other endpoint the flag is True from the start, so the Url setter never
            ' changes credentials on this instance.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' The SoapHeaderAttribute entries name this property by the string "AuthHeaderValue", so
    ''' renaming it without changing those strings breaks header serialization.
    ''' </summary>
    Public Property AuthHeaderValue() As AuthHeader
        Get
            Return Me.authHeaderValueField
        End Get
        Set
            Me.authHeaderValueField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base Url, so the credential logic below only runs when the caller's reference is
    ''' typed as this class, not as the base protocol type.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three tests must hold to drop credentials: the current endpoint is local,
            ' default credentials were not chosen by a caller, and the new value is not local. For
            ' example, an instance built on a localhost endpoint with port 8080, then pointed at
            ' another host on port 443, loses default credentials. The same instance pointed at
            ' localhost with port 9000 keeps them.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly so the flag stays False. Going through the
                ' shadowed setter would mark the change as explicit.
                MyBase.UseDefaultCredentials = false
            End If
            ' The new value is stored after the test because the test must compare against the
            ' previous endpoint still held in MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property so that every assignment made through this class, True or False,
    ''' is recorded as the caller's choice.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' From here on the Url setter leaves credentials untouched, even if this assignment
            ' was False.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event LoginSofwareProviderCompleted As LoginSofwareProviderCompletedEventHandler
    
    '''<remarks/>
    Public Event LoginCompleted As LoginCompletedEventHandler
    
    '''<remarks/>
    Public Event UploadCompleted As UploadCompletedEventHandler
    
    '''<remarks/>
    Public Event UploadIVUCompleted As UploadIVUCompletedEventHandler
    
    '''<remarks/>
    Public Event CitizenRegistrationCompleted As CitizenRegistrationCompletedEventHandler
    
    '''<remarks/>
    Public Event CitizenPINRegistrationCompleted As CitizenPINRegistrationCompletedEventHandler
    
    '''<remarks/>
    Public Event IVUMerchantRegistrationCompleted As IVUMerchantRegistrationCompletedEventHandler
    
    '''<remarks/>
    Public Event IVUQuerySingleFormStatusCompleted As IVUQuerySingleFormStatusCompletedEventHandler
    
    '''<remarks/>
    Public Event IVUQueryAllFormsStatusCompleted As IVUQueryAllFormsStatusCompletedEventHandler
    
    '''<remarks/>
    Public Event GetTaxFormConfirmationNumber_oldCompleted As GetTaxFormConfirmationNumber_oldCompletedEventHandler
    
    '''<remarks/>
    Public Event GetTaxFormConfirmationNumberCompleted As GetTaxFormConfirmationNumberCompletedEventHandler
    
    '''<remarks/>
    Public Event TestEventLogCompleted As TestEventLogCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/LoginSofwareProvider", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function LoginSofwareProvider(ByVal EtieLogin As EtieSecurity) As ServiceTicket
        ' Invoke serializes the array in order as the wrapped request's child elements, so the
        ' array order must match the operation's parameters. A server fault surfaces as an
        ' exception from Invoke, and a first result of another type makes CType throw.
        Dim results() As Object = Me.Invoke("LoginSofwareProvider", New Object() {EtieLogin})
        Return CType(results(0),ServiceTicket)
    End Function
    
    '''<remarks/>
    Public Overloads Sub LoginSofwareProviderAsync(ByVal EtieLogin As EtieSecurity)
        ' Passes Nothing as userState, so CancelAsync cannot single out this call by a state
        ' object of the caller's own.
        Me.LoginSofwareProviderAsync(EtieLogin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub LoginSofwareProviderAsync(ByVal EtieLogin As EtieSecurity, ByVal userState As Object)
        ' Creates the callback delegate only on first use; after that, every async
        ' LoginSofwareProvider call shares the same delegate.
        If (Me.LoginSofwareProviderOperationCompleted Is Nothing) Then
            Me.LoginSofwareProviderOperationCompleted = AddressOf Me.OnLoginSofwareProviderOperationCompleted
        End If
        ' Returns at once, and the response later reaches OnLoginSofwareProviderOperationCompleted
        ' through the event-based async machinery of the base class. Here userState is handed back
        ' untouched in the completion arguments.
        Me.InvokeAsync("LoginSofwareProvider", New Object() {EtieLogin}, Me.LoginSofwareProviderOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback run by the base class; arg is always the InvokeCompletedEventArgs that
    ''' the base class builds for this call.
    ''' </summary>
    Private Sub OnLoginSofwareProviderOperationCompleted(ByVal arg As Object)
        ' Tests the hidden backing field of the Completed event, so when no handler is attached
        ' the result is dropped without building an args object.
        If (Not (Me.LoginSofwareProviderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results, Error, Cancelled and UserState through unchanged; a handler must
            ' look at Error and Cancelled before it relies on Results.
            RaiseEvent LoginSofwareProviderCompleted(Me, New LoginSofwareProviderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/Login", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Login(ByVal EtieLogin As EtieSecurity) As ServiceTicket
        ' Same pattern as LoginSofwareProvider: one EtieSecurity argument and a ServiceTicket
        ' back, with no AuthHeader attached to the request.
        Dim results() As Object = Me.Invoke("Login", New Object() {EtieLogin})
        Return CType(results(0),ServiceTicket)
    End Function
    
    '''<remarks/>
    Public Overloads Sub LoginAsync(ByVal EtieLogin As EtieSecurity)
        ' Forwards with a Nothing userState; handlers of LoginCompleted then see Nothing as
        ' UserState.
        Me.LoginAsync(EtieLogin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub LoginAsync(ByVal EtieLogin As EtieSecurity, ByVal userState As Object)
        ' Has a delegate cache of its own, separate from the LoginSofwareProvider one, so the two
        ' logins raise their own events.
        If (Me.LoginOperationCompleted Is Nothing) Then
            Me.LoginOperationCompleted = AddressOf Me.OnLoginOperationCompleted
        End If
        ' Uses the same operation name string as the blocking Login call; the two must stay equal
        ' to the SOAP operation.
        Me.InvokeAsync("Login", New Object() {EtieLogin}, Me.LoginOperationCompleted, userState)
    End Sub
    
    Private Sub OnLoginOperationCompleted(ByVal arg As Object)
        ' With no LoginCompleted subscriber the response is discarded.
        If (Not (Me.LoginCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' LoginCompletedEventArgs is built from the raw Results array, and the typed result is
            ' read from it there.
            RaiseEvent LoginCompleted(Me, New LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/Upload", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
    Public Function Upload(ByVal UploadXmlDocument As String) As Response
        ' Sends the document as a plain string element, with AuthHeaderValue as a SOAP header; a
        ' Nothing header field means no credentials travel with the upload.
        Dim results() As Object = Me.Invoke("Upload", New Object() {UploadXmlDocument})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UploadAsync(ByVal UploadXmlDocument As String)
        ' The upload goes out with a Nothing userState.
        Me.UploadAsync(UploadXmlDocument, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UploadAsync(ByVal UploadXmlDocument As String, ByVal userState As Object)
        ' The callback is created the first time UploadAsync runs and then shared by all later
        ' uploads.
        If (Me.UploadOperationCompleted Is Nothing) Then
            Me.UploadOperationCompleted = AddressOf Me.OnUploadOperationCompleted
        End If
        ' Several uploads can be pending at once on this instance. Their completions can only be
        ' told apart by distinct userState objects passed through the longer overload.
        Me.InvokeAsync("Upload", New Object() {UploadXmlDocument}, Me.UploadOperationCompleted, userState)
    End Sub
    
    Private Sub OnUploadOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no UploadCompleted handler is attached.
        If (Not (Me.UploadCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler receives the userState of the upload that finished, which is how
            ' concurrent uploads are matched to results.
            RaiseEvent UploadCompleted(Me, New UploadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/UploadIVU", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
    Public Function UploadIVU(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Document As Byte(), ByVal UploadType As String) As Response
        ' The XmlElement DataType of base64Binary makes the byte array travel as base64 text.
        ' UploadType follows it as the second element, matching the array order.
        Dim results() As Object = Me.Invoke("UploadIVU", New Object() {Document, UploadType})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UploadIVUAsync(ByVal Document As Byte(), ByVal UploadType As String)
        ' Keeps the Document, UploadType order of the blocking call and adds a Nothing userState.
        Me.UploadIVUAsync(Document, UploadType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UploadIVUAsync(ByVal Document As Byte(), ByVal UploadType As String, ByVal userState As Object)
        ' The delegate is built only on the first UploadIVUAsync call.
        If (Me.UploadIVUOperationCompleted Is Nothing) Then
            Me.UploadIVUOperationCompleted = AddressOf Me.OnUploadIVUOperationCompleted
        End If
        ' The argument array must list the same two values in the same order as the blocking
        ' UploadIVU call.
        Me.InvokeAsync("UploadIVU", New Object() {Document, UploadType}, Me.UploadIVUOperationCompleted, userState)
    End Sub
    
    Private Sub OnUploadIVUOperationCompleted(ByVal arg As Object)
        ' Skips work when UploadIVUCompleted has no subscriber.
        If (Not (Me.UploadIVUCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error carries any failure of the async call, such as a fault returned by the server.
            RaiseEvent UploadIVUCompleted(Me, New UploadIVUCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/CitizenRegistration", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CitizenRegistration(ByVal UserInformation As Users) As Response
        ' No SoapHeader attribute applies here, so registration is sent without AuthHeaderValue
        ' even when it is set.
        Dim results() As Object = Me.Invoke("CitizenRegistration", New Object() {UserInformation})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CitizenRegistrationAsync(ByVal UserInformation As Users)
        ' Calls the three-argument form, leaving UserState as Nothing in the completion args.
        Me.CitizenRegistrationAsync(UserInformation, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CitizenRegistrationAsync(ByVal UserInformation As Users, ByVal userState As Object)
        ' Delegate for CitizenRegistration completions, created on first use.
        If (Me.CitizenRegistrationOperationCompleted Is Nothing) Then
            Me.CitizenRegistrationOperationCompleted = AddressOf Me.OnCitizenRegistrationOperationCompleted
        End If
        ' Sends a single Users element, just like the blocking call.
        Me.InvokeAsync("CitizenRegistration", New Object() {UserInformation}, Me.CitizenRegistrationOperationCompleted, userState)
    End Sub
    
    Private Sub OnCitizenRegistrationOperationCompleted(ByVal arg As Object)
        ' No handler means the registration result is discarded.
        If (Not (Me.CitizenRegistrationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args are created from the raw results of this call.
            RaiseEvent CitizenRegistrationCompleted(Me, New CitizenRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/CitizenPINRegistration", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CitizenPINRegistration(ByVal UserInformation As UserPinInformation) As Response
        ' Takes a UserPinInformation rather than Users, but follows the same unauthenticated
        ' single-argument pattern as CitizenRegistration.
        Dim results() As Object = Me.Invoke("CitizenPINRegistration", New Object() {UserInformation})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CitizenPINRegistrationAsync(ByVal UserInformation As UserPinInformation)
        ' Calls the three-argument overload with Nothing as its userState.
        Me.CitizenPINRegistrationAsync(UserInformation, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CitizenPINRegistrationAsync(ByVal UserInformation As UserPinInformation, ByVal userState As Object)
        ' The callback is created once and reused.
        If (Me.CitizenPINRegistrationOperationCompleted Is Nothing) Then
            Me.CitizenPINRegistrationOperationCompleted = AddressOf Me.OnCitizenPINRegistrationOperationCompleted
        End If
        ' Reuses the operation name of the blocking call so both reach the same SOAP action.
        Me.InvokeAsync("CitizenPINRegistration", New Object() {UserInformation}, Me.CitizenPINRegistrationOperationCompleted, userState)
    End Sub
    
    Private Sub OnCitizenPINRegistrationOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.CitizenPINRegistrationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState comes back exactly as it was given to CitizenPINRegistrationAsync.
            RaiseEvent CitizenPINRegistrationCompleted(Me, New CitizenPINRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/IVUMerchantRegistration", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IVUMerchantRegistration(ByVal UserInformation As IVUMerchantregistration) As Response
        ' The parameter type IVUMerchantregistration differs only in case from this method's name;
        ' VB names are case-insensitive, so renaming either needs care.
        Dim results() As Object = Me.Invoke("IVUMerchantRegistration", New Object() {UserInformation})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IVUMerchantRegistrationAsync(ByVal UserInformation As IVUMerchantregistration)
        ' Calls the three-argument overload with Nothing as its userState.
        Me.IVUMerchantRegistrationAsync(UserInformation, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IVUMerchantRegistrationAsync(ByVal UserInformation As IVUMerchantregistration, ByVal userState As Object)
        ' The completion delegate is created lazily and cached in its field.
        If (Me.IVUMerchantRegistrationOperationCompleted Is Nothing) Then
            Me.IVUMerchantRegistrationOperationCompleted = AddressOf Me.OnIVUMerchantRegistrationOperationCompleted
        End If
        ' No header is attached, as with the other registration calls.
        Me.InvokeAsync("IVUMerchantRegistration", New Object() {UserInformation}, Me.IVUMerchantRegistrationOperationCompleted, userState)
    End Sub
    
    Private Sub OnIVUMerchantRegistrationOperationCompleted(ByVal arg As Object)
        ' With no subscriber, nothing is raised.
        If (Not (Me.IVUMerchantRegistrationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled is True when the call was ended through CancelAsync with its userState.
            RaiseEvent IVUMerchantRegistrationCompleted(Me, New IVUMerchantRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/IVUQuerySingleFormStatus", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
    Public Function IVUQuerySingleFormStatus(ByVal strTransReference As String, ByVal strDocumentReference As String) As Response
        ' The transaction reference comes first and the document reference second; swapping them
        ' in the array would send each value under the other element's name.
        Dim results() As Object = Me.Invoke("IVUQuerySingleFormStatus", New Object() {strTransReference, strDocumentReference})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IVUQuerySingleFormStatusAsync(ByVal strTransReference As String, ByVal strDocumentReference As String)
        ' Calls the three-argument overload with Nothing as its userState.
        Me.IVUQuerySingleFormStatusAsync(strTransReference, strDocumentReference, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IVUQuerySingleFormStatusAsync(ByVal strTransReference As String, ByVal strDocumentReference As String, ByVal userState As Object)
        ' A separate delegate keeps single-form and all-forms completions on separate events.
        If (Me.IVUQuerySingleFormStatusOperationCompleted Is Nothing) Then
            Me.IVUQuerySingleFormStatusOperationCompleted = AddressOf Me.OnIVUQuerySingleFormStatusOperationCompleted
        End If
        ' The argument order is the same as in the blocking call.
        Me.InvokeAsync("IVUQuerySingleFormStatus", New Object() {strTransReference, strDocumentReference}, Me.IVUQuerySingleFormStatusOperationCompleted, userState)
    End Sub
    
    Private Sub OnIVUQuerySingleFormStatusOperationCompleted(ByVal arg As Object)
        ' Unsubscribed completions are dropped.
        If (Not (Me.IVUQuerySingleFormStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args class receives the raw results of this query.
            RaiseEvent IVUQuerySingleFormStatusCompleted(Me, New IVUQuerySingleFormStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/IVUQueryAllFormsStatus", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
    Public Function IVUQueryAllFormsStatus(ByVal strTransReference As String) As Response
        ' Takes only the transaction reference and asks for the status of every form under it;
        ' this needs the auth header.
        Dim results() As Object = Me.Invoke("IVUQueryAllFormsStatus", New Object() {strTransReference})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IVUQueryAllFormsStatusAsync(ByVal strTransReference As String)
        ' Calls the three-argument overload with Nothing as its userState.
        Me.IVUQueryAllFormsStatusAsync(strTransReference, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IVUQueryAllFormsStatusAsync(ByVal strTransReference As String, ByVal userState As Object)
        ' The delegate is created on first use.
        If (Me.IVUQueryAllFormsStatusOperationCompleted Is Nothing) Then
            Me.IVUQueryAllFormsStatusOperationCompleted = AddressOf Me.OnIVUQueryAllFormsStatusOperationCompleted
        End If
        ' Sends the single reference string as the only element.
        Me.InvokeAsync("IVUQueryAllFormsStatus", New Object() {strTransReference}, Me.IVUQueryAllFormsStatusOperationCompleted, userState)
    End Sub
    
    Private Sub OnIVUQueryAllFormsStatusOperationCompleted(ByVal arg As Object)
        ' The event is raised only for attached handlers.
        If (Not (Me.IVUQueryAllFormsStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' All four completion values are passed through unchanged.
            RaiseEvent IVUQueryAllFormsStatusCompleted(Me, New IVUQueryAllFormsStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/GetTaxFormConfirmationNumber_ol"& _ 
        "d", RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
    Public Function GetTaxFormConfirmationNumber_old(ByVal taxyear As Integer, ByVal ssn As String) As String
        ' Returns a bare String instead of a Response. The Integer tax year is boxed into the
        ' object array and serialized as an int element.
        Dim results() As Object = Me.Invoke("GetTaxFormConfirmationNumber_old", New Object() {taxyear, ssn})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetTaxFormConfirmationNumber_oldAsync(ByVal taxyear As Integer, ByVal ssn As String)
        ' Calls the three-argument overload with Nothing as its userState.
        Me.GetTaxFormConfirmationNumber_oldAsync(taxyear, ssn, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetTaxFormConfirmationNumber_oldAsync(ByVal taxyear As Integer, ByVal ssn As String, ByVal userState As Object)
        ' Has its own delegate, so completions of this call never raise the
        ' GetTaxFormConfirmationNumber event.
        If (Me.GetTaxFormConfirmationNumber_oldOperationCompleted Is Nothing) Then
            Me.GetTaxFormConfirmationNumber_oldOperationCompleted = AddressOf Me.OnGetTaxFormConfirmationNumber_oldOperationCompleted
        End If
        ' The array order is taxyear, then ssn, as in the blocking call.
        Me.InvokeAsync("GetTaxFormConfirmationNumber_old", New Object() {taxyear, ssn}, Me.GetTaxFormConfirmationNumber_oldOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetTaxFormConfirmationNumber_oldOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the string result is dropped.
        If (Not (Me.GetTaxFormConfirmationNumber_oldCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args class gets the raw results; the String result sits in the first slot.
            RaiseEvent GetTaxFormConfirmationNumber_oldCompleted(Me, New GetTaxFormConfirmationNumber_oldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/GetTaxFormConfirmationNumber",  _
        RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
    Public Function GetTaxFormConfirmationNumber(ByVal taxyear As Integer, ByVal ssn As String, ByVal Refund As Integer, ByVal BalanceTaxDue As Integer, ByVal TaxPayerName As String, ByVal SoftwareId As Integer, ByVal XmlTaxFormType As TaxFormType) As Response
        ' The seven values must stay in exactly this order, from taxyear through XmlTaxFormType,
        ' because the wrapped request serializes them positionally.
        Dim results() As Object = Me.Invoke("GetTaxFormConfirmationNumber", New Object() {taxyear, ssn, Refund, BalanceTaxDue, TaxPayerName, SoftwareId, XmlTaxFormType})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetTaxFormConfirmationNumberAsync(ByVal taxyear As Integer, ByVal ssn As String, ByVal Refund As Integer, ByVal BalanceTaxDue As Integer, ByVal TaxPayerName As String, ByVal SoftwareId As Integer, ByVal XmlTaxFormType As TaxFormType)
        ' Calls the eight-argument overload with Nothing as its userState.
        Me.GetTaxFormConfirmationNumberAsync(taxyear, ssn, Refund, BalanceTaxDue, TaxPayerName, SoftwareId, XmlTaxFormType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetTaxFormConfirmationNumberAsync(ByVal taxyear As Integer, ByVal ssn As String, ByVal Refund As Integer, ByVal BalanceTaxDue As Integer, ByVal TaxPayerName As String, ByVal SoftwareId As Integer, ByVal XmlTaxFormType As TaxFormType, ByVal userState As Object)
        ' The delegate is created once and reused for every confirmation number request.
        If (Me.GetTaxFormConfirmationNumberOperationCompleted Is Nothing) Then
            Me.GetTaxFormConfirmationNumberOperationCompleted = AddressOf Me.OnGetTaxFormConfirmationNumberOperationCompleted
        End If
        ' The array has to mirror the blocking call's seven values in the same order.
        Me.InvokeAsync("GetTaxFormConfirmationNumber", New Object() {taxyear, ssn, Refund, BalanceTaxDue, TaxPayerName, SoftwareId, XmlTaxFormType}, Me.GetTaxFormConfirmationNumberOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetTaxFormConfirmationNumberOperationCompleted(ByVal arg As Object)
        ' Completions without a handler are discarded.
        If (Not (Me.GetTaxFormConfirmationNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState reach the handler unchanged.
            RaiseEvent GetTaxFormConfirmationNumberCompleted(Me, New GetTaxFormConfirmationNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://etie.hacienda.gobierno.pr/EtieServices/EtieServices/TestEventLog",  _
        RequestNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", ResponseNamespace:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TestEventLog(ByVal testerror As String, ByVal testintegrationservices As Boolean) As Response
        ' The only remote method here whose parameter list includes a Boolean; the call carries no
        ' auth header.
        Dim results() As Object = Me.Invoke("TestEventLog", New Object() {testerror, testintegrationservices})
        Return CType(results(0),Response)
    End Function
    
    '''<remarks/>
    Public Overloads Sub TestEventLogAsync(ByVal testerror As String, ByVal testintegrationservices As Boolean)
        ' Calls the three-argument overload with Nothing as its userState.
        Me.TestEventLogAsync(testerror, testintegrationservices, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TestEventLogAsync(ByVal testerror As String, ByVal testintegrationservices As Boolean, ByVal userState As Object)
        ' Like every other operation, it gets its own lazily created delegate.
        If (Me.TestEventLogOperationCompleted Is Nothing) Then
            Me.TestEventLogOperationCompleted = AddressOf Me.OnTestEventLogOperationCompleted
        End If
        ' Sends testerror first and testintegrationservices second.
        Me.InvokeAsync("TestEventLog", New Object() {testerror, testintegrationservices}, Me.TestEventLogOperationCompleted, userState)
    End Sub
    
    Private Sub OnTestEventLogOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when TestEventLogCompleted has no subscriber.
        If (Not (Me.TestEventLogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results are wrapped into the typed args class.
            RaiseEvent TestEventLogCompleted(Me, New TestEventLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Cancels the pending async call whose userState equals the one given. Calls started
        ' through an overload without a userState argument have Nothing as their state.
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Returns False for Nothing before any parsing, so the constructor and Url setter can call
        ' this on an unset URL.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' The System.Uri constructor throws on a relative or malformed string, so such a Url fails
        ' here, in the constructor or the Url setter.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Uri.Port returns the scheme's default port when none is written, so https with no port
        ' gives 443 and counts as local when the host is localhost.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

End Namespace
