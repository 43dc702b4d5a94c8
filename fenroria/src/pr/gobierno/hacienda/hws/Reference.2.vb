' Defines the messages exchanged with a SOAP tax service: three request shapes for merchant
' registration, PIN information and user records, the Response and ServiceTicket replies, and one
' event-argument class per asynchronous operation. Each data class is a mutable holder in which
' every public property reads and writes a single private backing field, with no checks, trimming
' or conversion. XmlSerializer maps each public read/write property to a child element in the
' service namespace named by XmlTypeAttribute, so property names are the wire contract. For
' asynchronous calls, code in this assembly builds a CompletedEventArgs object around an object
' array whose first slot holds the reply. Handlers read that reply through Result, which throws
' first if the call failed or was cancelled.
Namespace fenroria.pr.gobierno.hacienda.hws

    ''' <summary>
    ''' Request payload for registering a merchant, built from identity, login, home and postal
    ''' address, contact and software-vendor groups. Every member is a String, so an unset property
    ''' stays Nothing. XmlSerializer leaves a Nothing string out of the output but writes an empty
    ''' element for "", so the two are not the same on the wire. SerializableAttribute also lets
    ''' runtime serializers copy the private fields directly, so renaming a field changes that
    ''' format even when the public property stays the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Public Class IVUMerchantregistration

        ''' <summary>
        ''' Free text; no set of allowed user types is enforced in this class.
        ''' </summary>
        Private userTypeField As String

        ''' <summary>
        ''' Kept separate from socialSecurityField; nothing here ties the two together, so callers
        ''' set each one on its own.
        ''' </summary>
        Private merchantSSNoField As String

        ''' <summary>
        ''' Stored as a string, so any leading zeros or letters in a registration number are kept
        ''' exactly as given.
        ''' </summary>
        Private merchantRegistrationNOField As String

        ''' <summary>
        ''' Held as a string rather than a number, so a value such as "0042" keeps its leading zeros
        ''' instead of becoming 42.
        ''' </summary>
        Private pINField As String

        ''' <summary>
        ''' The name is split over three fields (given name, first and second last name); nothing
        ''' here joins them, and each is serialized as its own element.
        ''' </summary>
        Private nameField As String

        Private lastNameField As String

        Private secondLastNameField As String

        ''' <summary>
        ''' Independent of merchantSSNoField; both are serialized when set, even if they hold the
        ''' same value.
        ''' </summary>
        Private socialSecurityField As String

        Private userNameField As String

        Private passwordField As String

        ''' <summary>
        ''' Home address group; the postal group below has the same parts, and nothing copies one
        ''' group into the other, so both must be filled when both are wanted.
        ''' </summary>
        Private homeLine1Field As String

        Private homeLine2Field As String

        Private homeStateField As String

        Private homeCityField As String

        ''' <summary>
        ''' A String rather than a number, so a ZIP code such as "00901" keeps its leading zeros;
        ''' stored as an Integer it would shrink to 901.
        ''' </summary>
        Private homeZip5Field As String

        ''' <summary>
        ''' The optional four-digit extension is kept apart from the five-digit code; leaving it
        ''' Nothing omits its element entirely.
        ''' </summary>
        Private homeZip4Field As String

        ''' <summary>
        ''' Postal address group, independent of the home address fields above.
        ''' </summary>
        Private postalLine1Field As String

        Private postalLine2Field As String

        Private postalCityField As String

        Private postalStateField As String

        Private postalZip5Field As String

        Private postalZip4Field As String

        ''' <summary>
        ''' Phone and fax are free-form strings; no format or digit count is checked.
        ''' </summary>
        Private phoneField As String

        Private faxField As String

        Private emailField As String

        ''' <summary>
        ''' The software-vendor credentials at the end of each request class travel with every
        ''' request object rather than being held in any shared place.
        ''' </summary>
        Private softwareVendorIdField As String

        Private softwareVendorPasswordField As String

        Private softwareCertificateField As String

        ''' <summary>
        ''' The standard pattern for every property below: Get returns the backing field and Set
        ''' stores value unchanged, so validation, if any, falls to the caller.
        ''' </summary>
        Public Property UserType() As String
            Get
                Return Me.userTypeField
            End Get
            Set
                Me.userTypeField = value
            End Set
        End Property

        Public Property MerchantSSNo() As String
            Get
                Return Me.merchantSSNoField
            End Get
            Set
                Me.merchantSSNoField = value
            End Set
        End Property

        Public Property MerchantRegistrationNO() As String
            Get
                Return Me.merchantRegistrationNOField
            End Get
            Set
                Me.merchantRegistrationNOField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns and stores the string as is; a PIN of "" is sent as an empty element, while
        ''' Nothing sends no element at all.
        ''' </summary>
        Public Property PIN() As String
            Get
                Return Me.pINField
            End Get
            Set
                Me.pINField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property

        Public Property SecondLastName() As String
            Get
                Return Me.secondLastNameField
            End Get
            Set
                Me.secondLastNameField = value
            End Set
        End Property

        Public Property SocialSecurity() As String
            Get
                Return Me.socialSecurityField
            End Get
            Set
                Me.socialSecurityField = value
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

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property HomeLine1() As String
            Get
                Return Me.homeLine1Field
            End Get
            Set
                Me.homeLine1Field = value
            End Set
        End Property

        Public Property HomeLine2() As String
            Get
                Return Me.homeLine2Field
            End Get
            Set
                Me.homeLine2Field = value
            End Set
        End Property

        Public Property HomeState() As String
            Get
                Return Me.homeStateField
            End Get
            Set
                Me.homeStateField = value
            End Set
        End Property

        Public Property HomeCity() As String
            Get
                Return Me.homeCityField
            End Get
            Set
                Me.homeCityField = value
            End Set
        End Property

        ''' <summary>
        ''' Passing the ZIP code as text keeps "00901" intact when it is serialized; converting it
        ''' to a number before assigning would drop the leading zeros.
        ''' </summary>
        Public Property HomeZip5() As String
            Get
                Return Me.homeZip5Field
            End Get
            Set
                Me.homeZip5Field = value
            End Set
        End Property

        Public Property HomeZip4() As String
            Get
                Return Me.homeZip4Field
            End Get
            Set
                Me.homeZip4Field = value
            End Set
        End Property

        Public Property PostalLine1() As String
            Get
                Return Me.postalLine1Field
            End Get
            Set
                Me.postalLine1Field = value
            End Set
        End Property

        Public Property PostalLine2() As String
            Get
                Return Me.postalLine2Field
            End Get
            Set
                Me.postalLine2Field = value
            End Set
        End Property

        Public Property PostalCity() As String
            Get
                Return Me.postalCityField
            End Get
            Set
                Me.postalCityField = value
            End Set
        End Property

        Public Property PostalState() As String
            Get
                Return Me.postalStateField
            End Get
            Set
                Me.postalStateField = value
            End Set
        End Property

        Public Property PostalZip5() As String
            Get
                Return Me.postalZip5Field
            End Get
            Set
                Me.postalZip5Field = value
            End Set
        End Property

        Public Property PostalZip4() As String
            Get
                Return Me.postalZip4Field
            End Get
            Set
                Me.postalZip4Field = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized under the element name SoftwareVendorId, so renaming this property changes
        ''' the XML the service receives.
        ''' </summary>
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

        Public Property SoftwareCertificate() As String
            Get
                Return Me.softwareCertificateField
            End Get
            Set
                Me.softwareCertificateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request payload with the same address, contact, login and vendor fields as
    ''' IVUMerchantregistration, but with security question and answer, taxpayer SSN and spouse SSN
    ''' in place of the merchant SSN and registration number. The two classes share no base type, so
    ''' a change to a common field has to be repeated in each of them by hand. All members are
    ''' Strings, and any left Nothing are omitted from the serialized XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Public Class UserPinInformation

        ''' <summary>
        ''' Free text, serialized as its own element; no value list is enforced.
        ''' </summary>
        Private userTypeField As String

        ''' <summary>
        ''' The question and its answer are stored separately, and no member here checks that one is
        ''' set whenever the other is.
        ''' </summary>
        Private securityQuestionField As String

        Private securityQuestionAnswerField As String

        ''' <summary>
        ''' Taxpayer and spouse numbers are independent strings; leaving SpouseSSNo as Nothing omits
        ''' its element, which differs from sending an empty one.
        ''' </summary>
        Private taxPayerSSNoField As String

        Private spouseSSNoField As String

        ''' <summary>
        ''' Held as text so leading zeros survive, the same as in IVUMerchantregistration.
        ''' </summary>
        Private pINField As String

        Private nameField As String

        Private lastNameField As String

        Private secondLastNameField As String

        ''' <summary>
        ''' A separate field from taxPayerSSNoField; both are sent if both are set.
        ''' </summary>
        Private socialSecurityField As String

        Private userNameField As String

        Private passwordField As String

        Private homeLine1Field As String

        Private homeLine2Field As String

        Private homeStateField As String

        Private homeCityField As String

        ''' <summary>
        ''' ZIP code kept as text; "00901" stays five characters.
        ''' </summary>
        Private homeZip5Field As String

        Private homeZip4Field As String

        Private postalLine1Field As String

        Private postalLine2Field As String

        Private postalCityField As String

        Private postalStateField As String

        Private postalZip5Field As String

        Private postalZip4Field As String

        Private phoneField As String

        Private faxField As String

        Private emailField As String

        ''' <summary>
        ''' Vendor credentials repeated in this request as well, one set per object.
        ''' </summary>
        Private softwareVendorIdField As String

        Private softwareVendorPasswordField As String

        Private softwareCertificateField As String

        ''' <summary>
        ''' Pass-through accessor; the same Get/Set pattern applies to every property in this class.
        ''' </summary>
        Public Property UserType() As String
            Get
                Return Me.userTypeField
            End Get
            Set
                Me.userTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored verbatim; any comparison with stored answers happens outside this class.
        ''' </summary>
        Public Property SecurityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property

        Public Property SecurityQuestionAnswer() As String
            Get
                Return Me.securityQuestionAnswerField
            End Get
            Set
                Me.securityQuestionAnswerField = value
            End Set
        End Property

        Public Property TaxPayerSSNo() As String
            Get
                Return Me.taxPayerSSNoField
            End Get
            Set
                Me.taxPayerSSNoField = value
            End Set
        End Property

        ''' <summary>
        ''' May be left Nothing when there is no spouse; the element is then left out of the XML.
        ''' </summary>
        Public Property SpouseSSNo() As String
            Get
                Return Me.spouseSSNoField
            End Get
            Set
                Me.spouseSSNoField = value
            End Set
        End Property

        ''' <summary>
        ''' No length or digit check; whatever string is assigned is what gets serialized.
        ''' </summary>
        Public Property PIN() As String
            Get
                Return Me.pINField
            End Get
            Set
                Me.pINField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property

        Public Property SecondLastName() As String
            Get
                Return Me.secondLastNameField
            End Get
            Set
                Me.secondLastNameField = value
            End Set
        End Property

        Public Property SocialSecurity() As String
            Get
                Return Me.socialSecurityField
            End Get
            Set
                Me.socialSecurityField = value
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

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property HomeLine1() As String
            Get
                Return Me.homeLine1Field
            End Get
            Set
                Me.homeLine1Field = value
            End Set
        End Property

        Public Property HomeLine2() As String
            Get
                Return Me.homeLine2Field
            End Get
            Set
                Me.homeLine2Field = value
            End Set
        End Property

        Public Property HomeState() As String
            Get
                Return Me.homeStateField
            End Get
            Set
                Me.homeStateField = value
            End Set
        End Property

        Public Property HomeCity() As String
            Get
                Return Me.homeCityField
            End Get
            Set
                Me.homeCityField = value
            End Set
        End Property

        ''' <summary>
        ''' Text value, so a leading zero is kept when the element is written.
        ''' </summary>
        Public Property HomeZip5() As String
            Get
                Return Me.homeZip5Field
            End Get
            Set
                Me.homeZip5Field = value
            End Set
        End Property

        Public Property HomeZip4() As String
            Get
                Return Me.homeZip4Field
            End Get
            Set
                Me.homeZip4Field = value
            End Set
        End Property

        Public Property PostalLine1() As String
            Get
                Return Me.postalLine1Field
            End Get
            Set
                Me.postalLine1Field = value
            End Set
        End Property

        Public Property PostalLine2() As String
            Get
                Return Me.postalLine2Field
            End Get
            Set
                Me.postalLine2Field = value
            End Set
        End Property

        Public Property PostalCity() As String
            Get
                Return Me.postalCityField
            End Get
            Set
                Me.postalCityField = value
            End Set
        End Property

        Public Property PostalState() As String
            Get
                Return Me.postalStateField
            End Get
            Set
                Me.postalStateField = value
            End Set
        End Property

        Public Property PostalZip5() As String
            Get
                Return Me.postalZip5Field
            End Get
            Set
                Me.postalZip5Field = value
            End Set
        End Property

        Public Property PostalZip4() As String
            Get
                Return Me.postalZip4Field
            End Get
            Set
                Me.postalZip4Field = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized under this exact property name, like every other member.
        ''' </summary>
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

        Public Property SoftwareCertificate() As String
            Get
                Return Me.softwareCertificateField
            End Get
            Set
                Me.softwareCertificateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' User record combining the personal, address and vendor fields with three non-string values:
    ''' TaxDetermined, Refund and RefundAmount. It has no UserType or PIN members. The strings
    ''' behave as in the other request classes, but the Decimal and Boolean members are value types,
    ''' so they always appear in the XML, holding 0, False and 0 when never set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Public Class Users

        ''' <summary>
        ''' The security question and answer come first in this class; the personal fields follow in
        ''' the same order as in the other request types.
        ''' </summary>
        Private securityQuestionField As String

        Private securityQuestionAnswerField As String

        Private nameField As String

        Private lastNameField As String

        Private secondLastNameField As String

        ''' <summary>
        ''' The only identity number in this type; there are no merchant, taxpayer or spouse number
        ''' fields.
        ''' </summary>
        Private socialSecurityField As String

        Private userNameField As String

        Private passwordField As String

        Private homeLine1Field As String

        Private homeLine2Field As String

        Private homeStateField As String

        Private homeCityField As String

        ''' <summary>
        ''' Home ZIP code kept as text so leading zeros are not lost.
        ''' </summary>
        Private homeZip5Field As String

        Private homeZip4Field As String

        Private postalLine1Field As String

        Private postalLine2Field As String

        Private postalCityField As String

        Private postalStateField As String

        Private postalZip5Field As String

        Private postalZip4Field As String

        Private phoneField As String

        Private faxField As String

        Private emailField As String

        ''' <summary>
        ''' Decimal holds base-10 amounts exactly: setting 100.10 and reading it back gives 100.10,
        ''' with no binary rounding; an unset value is serialized as 0.
        ''' </summary>
        Private taxDeterminedField As Decimal

        ''' <summary>
        ''' Not derived from refundAmountField; Refund = True with RefundAmount = 0, or False with a
        ''' non-zero amount, can both be set, since this class does not reconcile them.
        ''' </summary>
        Private refundField As Boolean

        ''' <summary>
        ''' Default is 0D; a negative amount is accepted, because nothing here restricts the range.
        ''' </summary>
        Private refundAmountField As Decimal

        ''' <summary>
        ''' Vendor credentials, carried per object as in the other request types.
        ''' </summary>
        Private softwareVendorIdField As String

        Private softwareVendorPasswordField As String

        Private softwareCertificateField As String

        Public Property SecurityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property

        Public Property SecurityQuestionAnswer() As String
            Get
                Return Me.securityQuestionAnswerField
            End Get
            Set
                Me.securityQuestionAnswerField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property

        Public Property SecondLastName() As String
            Get
                Return Me.secondLastNameField
            End Get
            Set
                Me.secondLastNameField = value
            End Set
        End Property

        Public Property SocialSecurity() As String
            Get
                Return Me.socialSecurityField
            End Get
            Set
                Me.socialSecurityField = value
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

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property HomeLine1() As String
            Get
                Return Me.homeLine1Field
            End Get
            Set
                Me.homeLine1Field = value
            End Set
        End Property

        Public Property HomeLine2() As String
            Get
                Return Me.homeLine2Field
            End Get
            Set
                Me.homeLine2Field = value
            End Set
        End Property

        Public Property HomeState() As String
            Get
                Return Me.homeStateField
            End Get
            Set
                Me.homeStateField = value
            End Set
        End Property

        Public Property HomeCity() As String
            Get
                Return Me.homeCityField
            End Get
            Set
                Me.homeCityField = value
            End Set
        End Property

        Public Property HomeZip5() As String
            Get
                Return Me.homeZip5Field
            End Get
            Set
                Me.homeZip5Field = value
            End Set
        End Property

        Public Property HomeZip4() As String
            Get
                Return Me.homeZip4Field
            End Get
            Set
                Me.homeZip4Field = value
            End Set
        End Property

        Public Property PostalLine1() As String
            Get
                Return Me.postalLine1Field
            End Get
            Set
                Me.postalLine1Field = value
            End Set
        End Property

        Public Property PostalLine2() As String
            Get
                Return Me.postalLine2Field
            End Get
            Set
                Me.postalLine2Field = value
            End Set
        End Property

        Public Property PostalCity() As String
            Get
                Return Me.postalCityField
            End Get
            Set
                Me.postalCityField = value
            End Set
        End Property

        Public Property PostalState() As String
            Get
                Return Me.postalStateField
            End Get
            Set
                Me.postalStateField = value
            End Set
        End Property

        Public Property PostalZip5() As String
            Get
                Return Me.postalZip5Field
            End Get
            Set
                Me.postalZip5Field = value
            End Set
        End Property

        Public Property PostalZip4() As String
            Get
                Return Me.postalZip4Field
            End Get
            Set
                Me.postalZip4Field = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain Decimal pass-through; amounts are neither rounded nor scaled here.
        ''' </summary>
        Public Property TaxDetermined() As Decimal
            Get
                Return Me.taxDeterminedField
            End Get
            Set
                Me.taxDeterminedField = value
            End Set
        End Property

        ''' <summary>
        ''' Boolean flag stored as given; it does not look at RefundAmount.
        ''' </summary>
        Public Property Refund() As Boolean
            Get
                Return Me.refundField
            End Get
            Set
                Me.refundField = value
            End Set
        End Property

        ''' <summary>
        ''' Returned exactly as stored; no sign or range check.
        ''' </summary>
        Public Property RefundAmount() As Decimal
            Get
                Return Me.refundAmountField
            End Get
            Set
                Me.refundAmountField = value
            End Set
        End Property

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

        ''' <summary>
        ''' Last of the vendor fields; serialized as its own string element.
        ''' </summary>
        Public Property SoftwareCertificate() As String
            Get
                Return Me.softwareCertificateField
            End Get
            Set
                Me.softwareCertificateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply type shared by the upload, registration, status and confirmation operations, according
    ''' to the Result types of the event-argument classes below. ResponseCode is a String here,
    ''' while ServiceTicket uses an Integer code, so the two cannot be compared directly without a
    ''' conversion. Any structured content travels in XmlData as raw XML rather than as typed
    ''' properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Public Class Response

        ''' <summary>
        ''' Kept as text, so a code such as "00" stays distinct from "0"; parse it before comparing
        ''' it numerically.
        ''' </summary>
        Private responseCodeField As String

        Private responseMessageField As String

        ''' <summary>
        ''' Nothing when the reply carries no receipt; callers should test for Nothing before using
        ''' it.
        ''' </summary>
        Private receiptNumberField As String

        ''' <summary>
        ''' Typed as XmlNode, so XmlSerializer embeds whatever XML the reply carries under this
        ''' element; its layout is not described by any type here and has to be read by walking the
        ''' node.
        ''' </summary>
        Private xmlDataField As System.Xml.XmlNode

        ''' <summary>
        ''' Pass-through accessor, like every property in this class.
        ''' </summary>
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

        Public Property ReceiptNumber() As String
            Get
                Return Me.receiptNumberField
            End Get
            Set
                Me.receiptNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored node object itself, so changes made through the returned node show up
        ''' in this Response as well.
        ''' </summary>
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
    ''' Session result returned by both login operations, according to
    ''' LoginSofwareProviderCompletedEventArgs and LoginCompletedEventArgs. ResponseCode is an
    ''' Integer and Expiration is a Date, so both get value-type defaults (0 and Date.MinValue) when
    ''' the reply leaves them out. A missing expiration therefore reads as the earliest possible
    ''' date rather than Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Public Class ServiceTicket

        ''' <summary>
        ''' Integer code; an absent element leaves 0, which cannot be told apart from an explicit 0
        ''' in the reply.
        ''' </summary>
        Private responseCodeField As Integer

        Private responseMessageField As String

        ''' <summary>
        ''' Opaque session token, stored as received.
        ''' </summary>
        Private sessionKeyField As String

        ''' <summary>
        ''' No member of this class compares Expiration with the current time; any check for an
        ''' expired session has to use this value elsewhere.
        ''' </summary>
        Private expirationField As Date

        ''' <summary>
        ''' Role and user type are free strings; no fixed set of values is defined here.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the stored Date unchanged; no conversion between time zones is done in this
        ''' class.
        ''' </summary>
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

        ''' <summary>
        ''' Echoes the user name stored in this ticket; it is independent of the UserName properties
        ''' on the request classes.
        ''' </summary>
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
    ''' Completion data for the asynchronous LoginSofwareProvider call, whose reply is a
    ''' ServiceTicket. Inheriting AsyncCompletedEventArgs supplies Error, Cancelled and UserState,
    ''' and every event-argument class below follows this same pattern with a different Result type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginSofwareProviderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the array passed to the constructor; only element 0 is ever read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments; exception and cancelled
        ''' feed the base class checks that Result relies on.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference itself, so the reply object in slot 0 is the same
            ' instance the caller put there.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ServiceTicket
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so check Error and Cancelled
                ' before reading Result, or wrap the read in Try.
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 to ServiceTicket; a Nothing slot gives Nothing, and an empty array
                ' raises IndexOutOfRangeException.
                Return CType(Me.results(0),ServiceTicket)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous Login call; it also yields a ServiceTicket, in the same
    ''' form as the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Reply array; slot 0 carries the ticket.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ServiceTicket
            Get
                ' Throws if the call failed or was cancelled, before any attempt to read the
                ' results.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 cast to ServiceTicket; Nothing passes through unchanged.
                Return CType(Me.results(0),ServiceTicket)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous Upload call, whose reply is a Response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Hands exception, cancellation and user state to the base class; results is kept only for
        ''' Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Response
            Get
                ' Guard from AsyncCompletedEventArgs: the cast below runs only when the call
                ' neither failed nor was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is cast to Response; any other object type there would raise
                ' InvalidCastException.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous UploadIVU call, again carrying a Response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadIVUCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Response
            Get
                ' Throws the stored error, or throws because of cancellation, before any result is
                ' returned.
                Me.RaiseExceptionIfNecessary
                ' The Response in slot 0, returned as the same instance.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous IVUMerchantRegistration call, whose reply is a
    ''' Response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IVUMerchantRegistrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Response
            Get
                ' Same guard as the other event-argument classes; read Error first to avoid the
                ' exception.
                Me.RaiseExceptionIfNecessary
                ' Only the first element of the array is returned.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous single-form status query; it yields a Response whose
    ''' details may be in XmlData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IVUQuerySingleFormStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Response
            Get
                ' Throws when the query failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Cast of slot 0 to Response.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous all-forms status query; the result type is the same
    ''' Response as for the single-form query.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IVUQueryAllFormsStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Response
            Get
                ' Guard against a failed or cancelled call, as in the other classes.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 holds the Response for the whole query.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetTaxFormConfirmationNumber_old; unlike the newer operation, its Result
    ''' is a plain String rather than a Response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTaxFormConfirmationNumber_oldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws first when Error is set or Cancelled is True.
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to String through CType; a Nothing slot gives Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetTaxFormConfirmationNumber, which returns a full Response, so any
    ''' confirmation number arrives inside that object rather than as a bare string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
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
                ' Same failure and cancellation guard as the other event-argument classes.
                Me.RaiseExceptionIfNecessary
                ' Returns the Response in slot 0.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous TestEventLog call, whose reply is also a Response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestEventLogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Response
            Get
                ' Throws when the call failed or was cancelled, before the result is touched.
                Me.RaiseExceptionIfNecessary
                ' Casts the first array element to Response.
                Return CType(Me.results(0),Response)
            End Get
        End Property
    End Class

End Namespace
