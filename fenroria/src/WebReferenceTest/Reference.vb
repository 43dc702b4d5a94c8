' Client proxy for a SOAP web service that offers two login operations, a document upload and a
' confirmation-number query, together with the XML-serializable types exchanged with that service.
' Each operation has a blocking method that calls Invoke with the operation name and an argument
' array. Each also has a pair of Async overloads that call InvokeAsync with a lazily created
' callback, which wraps the raw completion data in an operation-specific event-args class and
' raises the matching Completed event. Upload and the confirmation-number query also send the
' AuthHeader held in AuthHeaderValue as a SOAP header; the login calls do not. The proxy records
' whether UseDefaultCredentials was chosen by the caller, so that moving the endpoint from a local
' address to a remote one can switch default credentials back off.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fenroria.WebReferenceTest
    
    ''' <summary>
    ''' Every operation below uses this same namespace for its request and response wrapper
    ''' elements, so a change to the service namespace has to be made in all of these attributes
    ''' together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CorpEtieServicesSoap", [Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices")>  _
    Public Class CorpEtieServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback delegate per operation, each created on the first Async call of that
        ''' operation and reused for every later call.
        ''' </summary>
        Private LoginSofwareProviderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Backing field for AuthHeaderValue; Nothing until the caller assigns a header.
        ''' </summary>
        Private authHeaderValueField As AuthHeader
        
        Private UploadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTaxFormConfirmationNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the URL at construction was
        ''' not local; only while it is False can the Url setter turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed Url setter below, so its credential check runs here
            ' too; the endpoint comes from application settings.
            Me.Url = Global.My.MySettings.Default.efile_WebReferenceTest_EtieServices
            ' A localhost address on port 1024 or higher, such as 8080, counts as local: default
            ' credentials are switched on but marked as not explicit, so a later move to a remote
            ' URL undoes them. Any other address, including localhost on port 80, marks
            ' credentials explicit, so later Url changes never touch them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Sent as the SOAP header of Upload and GetTaxFormConfirmationNumber; the header
        ''' attributes on those methods name this property as a string, so renaming it breaks them.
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
        ''' Shadows the base Url only to run the credential reset below; the base property still
        ''' stores the value.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are turned off only when all three hold: the current URL is
                ' local, the caller never set UseDefaultCredentials, and the new URL is not local.
                ' For example, a proxy built on localhost port 8080 and then given a remote host
                ' goes from True to False; given another localhost port instead, it stays True.
                ' The check reads MyBase.Url, so it must run before the assignment below.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made an explicit choice, which
        ''' stops the Url setter from overriding it.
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
        ''' Raised by the completion callbacks when the matching Async call ends, whether it
        ''' succeeded, failed or was cancelled; handlers read the outcome from the event args.
        ''' </summary>
        Public Event LoginSofwareProviderCompleted As LoginSofwareProviderCompletedEventHandler
        
        Public Event LoginCompleted As LoginCompletedEventHandler
        
        Public Event UploadCompleted As UploadCompletedEventHandler
        
        Public Event GetTaxFormConfirmationNumberCompleted As GetTaxFormConfirmationNumberCompletedEventHandler
        
        ''' <summary>
        ''' The action string is split over two lines but forms one value, and it must match the
        ''' service's action for this operation exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices/LoginSofwarePr"& _ 
            "ovider", RequestNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", ResponseNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoginSofwareProvider(ByVal EtieLogin As EtieSecurity) As ServiceTicket
            ' Invoke looks up the attributed method by this name and serializes the array elements
            ' as its parameters by position; the reply's return value is element zero of the
            ' results. A SOAP fault comes back as an exception thrown by Invoke, not as a returned
            ' ticket.
            Dim results() As Object = Me.Invoke("LoginSofwareProvider", New Object() {EtieLogin})
            Return CType(results(0),ServiceTicket)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so the Completed event reports a Nothing UserState.
        ''' </summary>
        Public Overloads Sub LoginSofwareProviderAsync(ByVal EtieLogin As EtieSecurity)
            Me.LoginSofwareProviderAsync(EtieLogin, Nothing)
        End Sub
        
        Public Overloads Sub LoginSofwareProviderAsync(ByVal EtieLogin As EtieSecurity, ByVal userState As Object)
            ' Caching the delegate means repeated calls reuse one instance instead of allocating a
            ' new one each time.
            If (Me.LoginSofwareProviderOperationCompleted Is Nothing) Then
                Me.LoginSofwareProviderOperationCompleted = AddressOf Me.OnLoginSofwareProviderOperationCompleted
            End If
            ' InvokeAsync returns at once; when the reply arrives, it calls the cached callback
            ' with the results, any error, the cancellation flag and this userState.
            Me.InvokeAsync("LoginSofwareProvider", New Object() {EtieLogin}, Me.LoginSofwareProviderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for LoginSofwareProviderAsync.
        ''' </summary>
        Private Sub OnLoginSofwareProviderOperationCompleted(ByVal arg As Object)
            ' LoginSofwareProviderCompletedEvent is the hidden backing field that Visual Basic
            ' declares for the event; with no handler attached, the outcome is dropped without
            ' building event args.
            If (Not (Me.LoginSofwareProviderCompletedEvent) Is Nothing) Then
                ' The callback parameter is typed Object, so a cast is needed to recover results,
                ' error and cancellation state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is passed through unconverted; the typed event args cast
                ' element zero only when Result is read.
                RaiseEvent LoginSofwareProviderCompleted(Me, New LoginSofwareProviderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as LoginSofwareProvider: an EtieSecurity in the body, no SOAP header,
        ''' and a ServiceTicket in reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices/Login", RequestNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", ResponseNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Login(ByVal EtieLogin As EtieSecurity) As ServiceTicket
            ' The reply's ticket is element zero of the results array.
            Dim results() As Object = Me.Invoke("Login", New Object() {EtieLogin})
            Return CType(results(0),ServiceTicket)
        End Function
        
        Public Overloads Sub LoginAsync(ByVal EtieLogin As EtieSecurity)
            Me.LoginAsync(EtieLogin, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the Login callback once it has been created, as the other operations do.
        ''' </summary>
        Public Overloads Sub LoginAsync(ByVal EtieLogin As EtieSecurity, ByVal userState As Object)
            If (Me.LoginOperationCompleted Is Nothing) Then
                Me.LoginOperationCompleted = AddressOf Me.OnLoginOperationCompleted
            End If
            Me.InvokeAsync("Login", New Object() {EtieLogin}, Me.LoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoginOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nothing is subscribed to LoginCompleted.
            If (Not (Me.LoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoginCompleted(Me, New LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Whatever AuthHeader the named property holds at call time goes into the envelope header.
        ''' Its SessionKey, SessionRole, UserType and UserName match fields of the ServiceTicket
        ''' returned by the login calls, so a ticket's values can be copied into it before this
        ''' call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices/Upload", RequestNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", ResponseNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Upload(ByVal UploadXmlDocument As String) As Response
            ' The XML document travels as one string parameter, so the caller serializes it first;
            ' the reply is a Response with a code, a message, a receipt number and optional XML.
            Dim results() As Object = Me.Invoke("Upload", New Object() {UploadXmlDocument})
            Return CType(results(0),Response)
        End Function
        
        Public Overloads Sub UploadAsync(ByVal UploadXmlDocument As String)
            Me.UploadAsync(UploadXmlDocument, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same callback-caching pattern as the login operations.
        ''' </summary>
        Public Overloads Sub UploadAsync(ByVal UploadXmlDocument As String, ByVal userState As Object)
            If (Me.UploadOperationCompleted Is Nothing) Then
                Me.UploadOperationCompleted = AddressOf Me.OnUploadOperationCompleted
            End If
            Me.InvokeAsync("Upload", New Object() {UploadXmlDocument}, Me.UploadOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nothing is subscribed to UploadCompleted.
            If (Not (Me.UploadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadCompleted(Me, New UploadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Also sends AuthHeaderValue as a header; the order of the two attributes has no effect on
        ''' the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices/GetTaxFormCo"& _ 
            "nfirmationNumber", RequestNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", ResponseNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function GetTaxFormConfirmationNumber(ByVal taxyear As Integer, ByVal ssn As String, ByVal Refund As Integer, ByVal BalanceTaxDue As Integer, ByVal CorpName As String, ByVal SoftwareId As Integer) As Response
            ' The six values must stay in this order, because Invoke pairs the array elements with
            ' the method's parameters by position; the Integer values are boxed into the Object
            ' array.
            Dim results() As Object = Me.Invoke("GetTaxFormConfirmationNumber", New Object() {taxyear, ssn, Refund, BalanceTaxDue, CorpName, SoftwareId})
            Return CType(results(0),Response)
        End Function
        
        Public Overloads Sub GetTaxFormConfirmationNumberAsync(ByVal taxyear As Integer, ByVal ssn As String, ByVal Refund As Integer, ByVal BalanceTaxDue As Integer, ByVal CorpName As String, ByVal SoftwareId As Integer)
            Me.GetTaxFormConfirmationNumberAsync(taxyear, ssn, Refund, BalanceTaxDue, CorpName, SoftwareId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same six values in the same order, followed by the user state passed through
        ''' to the Completed event.
        ''' </summary>
        Public Overloads Sub GetTaxFormConfirmationNumberAsync(ByVal taxyear As Integer, ByVal ssn As String, ByVal Refund As Integer, ByVal BalanceTaxDue As Integer, ByVal CorpName As String, ByVal SoftwareId As Integer, ByVal userState As Object)
            If (Me.GetTaxFormConfirmationNumberOperationCompleted Is Nothing) Then
                Me.GetTaxFormConfirmationNumberOperationCompleted = AddressOf Me.OnGetTaxFormConfirmationNumberOperationCompleted
            End If
            Me.InvokeAsync("GetTaxFormConfirmationNumber", New Object() {taxyear, ssn, Refund, BalanceTaxDue, CorpName, SoftwareId}, Me.GetTaxFormConfirmationNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTaxFormConfirmationNumberOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nothing is subscribed to
            ' GetTaxFormConfirmationNumberCompleted.
            If (Not (Me.GetTaxFormConfirmationNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTaxFormConfirmationNumberCompleted(Me, New GetTaxFormConfirmationNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this same userState; that
        ''' call's Completed event then reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local only when the host is localhost in any letter case and the
        ''' port is 1024 or higher; a numeric loopback address or a named machine does not count.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance itself (Is compares references), returns False
            ' before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws UriFormatException for a relative or malformed
            ' address, so such input throws here instead of returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' For example, port 8080 with host LOCALHOST gives True, while port 80 with the same
            ' host gives False, as does port 8080 on any other host. Uri.Port supplies the
            ' scheme's default when no port is written, such as 80 for http.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Inheriting SoapHeader is what lets the proxy's header attributes name a property of this
    ''' type; the base class also supplies standard header flags such as MustUnderstand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", IsNullable:=false)>  _
    Public Class AuthHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Each string is written as a child element of the header, and a value left as Nothing is
        ''' omitted.
        ''' </summary>
        Private sessionKeyField As String
        
        Private sessionRoleField As String
        
        Private userTypeField As String
        
        Private userNameField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property SessionKey() As String
            Get
                Return Me.sessionKeyField
            End Get
            Set
                Me.sessionKeyField = value
            End Set
        End Property
        
        Public Property SessionRole() As String
            Get
                Return Me.sessionRoleField
            End Get
            Set
                Me.sessionRoleField = value
            End Set
        End Property
        
        Public Property UserType() As String
            Get
                Return Me.userTypeField
            End Get
            Set
                Me.userTypeField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute collects any attributes on the header element that match no property
        ''' when the header is read, and writes them back out when it is serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply type of Upload and GetTaxFormConfirmationNumber. Its ResponseCode is a String, unlike
    ''' the Integer code of ServiceTicket, so the two cannot be compared without conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices")>  _
    Public Class Response
        
        Private responseCodeField As String
        
        Private responseMessageField As String
        
        Private receiptNumberField As String
        
        ''' <summary>
        ''' Holds an XML node from the reply as-is, so its content is not checked against any type
        ''' here; it stays Nothing when the reply has no such element.
        ''' </summary>
        Private xmlDataField As System.Xml.XmlNode
        
        Public Property ResponseCode() As String
            Get
                Return Me.responseCodeField
            End Get
            Set
                Me.responseCodeField = value
            End Set
        End Property
        
        Public Property ResponseMessage() As String
            Get
                Return Me.responseMessageField
            End Get
            Set
                Me.responseMessageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The receipt number is kept as text, so any leading zeros or letters survive.
        ''' </summary>
        Public Property ReceiptNumber() As String
            Get
                Return Me.receiptNumberField
            End Get
            Set
                Me.receiptNumberField = value
            End Set
        End Property
        
        Public Property XmlData() As System.Xml.XmlNode
            Get
                Return Me.xmlDataField
            End Get
            Set
                Me.xmlDataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply type of both login calls; its session fields line up with those of AuthHeader, so a
    ''' caller can build the header for later calls from a ticket.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices")>  _
    Public Class ServiceTicket
        
        ''' <summary>
        ''' A value type, so a reply that lacks this element leaves it at 0 rather than Nothing.
        ''' </summary>
        Private responseCodeField As Integer
        
        Private responseMessageField As String
        
        Private sessionKeyField As String
        
        ''' <summary>
        ''' Date is also a value type: a reply without this element leaves the default Date value
        ''' here, never Nothing.
        ''' </summary>
        Private expirationField As Date
        
        Private sessionRoleField As String
        
        Private userTypeField As String
        
        Private userNameField As String
        
        Public Property ResponseCode() As Integer
            Get
                Return Me.responseCodeField
            End Get
            Set
                Me.responseCodeField = value
            End Set
        End Property
        
        Public Property ResponseMessage() As String
            Get
                Return Me.responseMessageField
            End Get
            Set
                Me.responseMessageField = value
            End Set
        End Property
        
        Public Property SessionKey() As String
            Get
                Return Me.sessionKeyField
            End Get
            Set
                Me.sessionKeyField = value
            End Set
        End Property
        
        Public Property Expiration() As Date
            Get
                Return Me.expirationField
            End Get
            Set
                Me.expirationField = value
            End Set
        End Property
        
        Public Property SessionRole() As String
            Get
                Return Me.sessionRoleField
            End Get
            Set
                Me.sessionRoleField = value
            End Set
        End Property
        
        Public Property UserType() As String
            Get
                Return Me.userTypeField
            End Get
            Set
                Me.userTypeField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Credentials sent in the body of both login requests, carrying one set of fields for the
    ''' software vendor and product and one for the user; every field is a String, and any left as
    ''' Nothing is omitted from the request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices")>  _
    Public Class EtieSecurity
        
        Private softwareVendorIdField As String
        
        Private softwareVendorPasswordField As String
        
        Private softwareNameField As String
        
        Private softwareVersionField As String
        
        Private softwareCertificateField As String
        
        Private formVersionField As String
        
        Private userIdField As String
        
        Private userPasswordField As String
        
        Public Property SoftwareVendorId() As String
            Get
                Return Me.softwareVendorIdField
            End Get
            Set
                Me.softwareVendorIdField = value
            End Set
        End Property
        
        Public Property SoftwareVendorPassword() As String
            Get
                Return Me.softwareVendorPasswordField
            End Get
            Set
                Me.softwareVendorPasswordField = value
            End Set
        End Property
        
        Public Property SoftwareName() As String
            Get
                Return Me.softwareNameField
            End Get
            Set
                Me.softwareNameField = value
            End Set
        End Property
        
        Public Property SoftwareVersion() As String
            Get
                Return Me.softwareVersionField
            End Get
            Set
                Me.softwareVersionField = value
            End Set
        End Property
        
        Public Property SoftwareCertificate() As String
            Get
                Return Me.softwareCertificateField
            End Get
            Set
                Me.softwareCertificateField = value
            End Set
        End Property
        
        Public Property FormVersion() As String
            Get
                Return Me.formVersionField
            End Get
            Set
                Me.formVersionField = value
            End Set
        End Property
        
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property UserPassword() As String
            Get
                Return Me.userPasswordField
            End Get
            Set
                Me.userPasswordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of LoginSofwareProviderAsync to LoginSofwareProviderCompleted handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginSofwareProviderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results from the completed call; element zero is the ServiceTicket when the call
        ''' succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates it; the error, cancellation flag and user
        ''' state go to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ServiceTicket
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException for a cancelled call
                ' and TargetInvocationException wrapping Error for a failed one, so the cast below
                ' runs only after success; check Error and Cancelled first to avoid the throw.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ServiceTicket)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of LoginAsync to LoginCompleted handlers, with the same Result rules as
    ''' the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ServiceTicket
            Get
                ' Throws for a cancelled or failed call before element zero is cast to a
                ' ServiceTicket.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ServiceTicket)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of UploadAsync to UploadCompleted handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Response
            Get
                ' Throws for a cancelled or failed call, so the Response cast runs only after
                ' success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of GetTaxFormConfirmationNumberAsync to its Completed handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTaxFormConfirmationNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Response
            Get
                ' Throws for a cancelled or failed call, so the Response cast runs only after
                ' success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for LoginSofwareProviderCompleted; sender is the proxy that raised the
    ''' event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub LoginSofwareProviderCompletedEventHandler(ByVal sender As Object, ByVal e As LoginSofwareProviderCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for LoginCompleted; sender is the raising proxy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub LoginCompletedEventHandler(ByVal sender As Object, ByVal e As LoginCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for UploadCompleted; sender is the raising proxy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub UploadCompletedEventHandler(ByVal sender As Object, ByVal e As UploadCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetTaxFormConfirmationNumberCompleted; sender is the raising proxy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub GetTaxFormConfirmationNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxFormConfirmationNumberCompletedEventArgs)
    
End Namespace
