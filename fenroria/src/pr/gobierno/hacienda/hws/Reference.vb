' Defines the SOAP header, the credential data type and the asynchronous completion results that a
' System.Web.Services client uses to talk to one XML web service, with members mapped by
' XmlSerializer into the service's XML namespace. AuthHeader derives from SoapHeader, so a client
' proxy can attach it to calls and send its session key, role, user type and user name in the SOAP
' header rather than the body. EtieSecurity is a plain serializable type that carries vendor,
' software, form and user credentials as string properties with no validation. The two
' event-argument classes receive the raw result array of an asynchronous call and expose its first
' element as a Response only after surfacing any error or cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fenroria.pr.gobierno.hacienda.hws
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices", IsNullable:=false)>  _
    Partial Public Class AuthHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Each private field here only backs the same-named property; a field left as Nothing is
        ''' omitted from the serialized header, because these string members are not marked
        ''' nullable.
        ''' </summary>
        Private sessionKeyField As String
        
        Private sessionRoleField As String
        
        Private userTypeField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' Collects any attributes on the incoming header element that no other property maps, so
        ''' they survive deserialization and are written back when the header is serialized again;
        ''' Nothing means no extra attributes.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        '''<remarks/>
        Public Property SessionKey() As String
            Get
                Return Me.sessionKeyField
            End Get
            Set
                Me.sessionKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SessionRole() As String
            Get
                Return Me.sessionRoleField
            End Get
            Set
                Me.sessionRoleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserType() As String
            Get
                Return Me.userTypeField
            End Get
            Set
                Me.userTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Partial Public Class EtieSecurity
        
        ''' <summary>
        ''' As in AuthHeader, each field backs one property and is filled or read by XmlSerializer
        ''' through that property's public accessors.
        ''' </summary>
        Private softwareVendorIdField As String
        
        Private softwareVendorPasswordField As String
        
        Private softwareNameField As String
        
        Private softwareVersionField As String
        
        Private softwareCertificateField As String
        
        Private formVersionField As String
        
        Private userIdField As String
        
        ''' <summary>
        ''' The user credentials sit beside the software vendor credentials, so a single
        ''' EtieSecurity instance carries both sets in one serialized element.
        ''' </summary>
        Private userPasswordField As String
        
        '''<remarks/>
        Public Property SoftwareVendorId() As String
            Get
                Return Me.softwareVendorIdField
            End Get
            Set
                Me.softwareVendorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SoftwareVendorPassword() As String
            Get
                Return Me.softwareVendorPasswordField
            End Get
            Set
                Me.softwareVendorPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SoftwareName() As String
            Get
                Return Me.softwareNameField
            End Get
            Set
                Me.softwareNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SoftwareVersion() As String
            Get
                Return Me.softwareVersionField
            End Get
            Set
                Me.softwareVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SoftwareCertificate() As String
            Get
                Return Me.softwareCertificateField
            End Get
            Set
                Me.softwareCertificateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FormVersion() As String
            Get
                Return Me.formVersionField
            End Get
            Set
                Me.formVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserPassword() As String
            Get
                Return Me.userPasswordField
            End Get
            Set
                Me.userPasswordField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CitizenRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the untyped values returned by the asynchronous call; Result reads only index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build these arguments; exception,
        ''' cancelled and userState go to AsyncCompletedEventArgs, which records the call's outcome.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Response
            Get
                ' Throws before the cast if the call failed (a TargetInvocationException wrapping
                ' Error) or was cancelled (InvalidOperationException), so a failed call never
                ' yields a Response.
                Me.RaiseExceptionIfNecessary
                ' If results is Nothing or empty this read throws, and if element 0 is not a
                ' Response the cast throws InvalidCastException.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CitizenPINRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same role as in CitizenRegistrationCompletedEventArgs: the raw result values of the PIN
        ''' registration call, of which only the first is used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built the same way as the other completion arguments, so handlers of both operations see
        ''' the same error, cancellation and user-state behaviour.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Response
            Get
                ' Reading Result re-checks the outcome on every access, so a handler that ignores
                ' Error and Cancelled still gets an exception here.
                Me.RaiseExceptionIfNecessary
                ' Both completion classes cast their first result to the same Response type, so
                ' the two operations share one reply shape.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class
    
End Namespace
