Imports System.Xml.Serialization

Namespace fenroria.WebReferenceTest

    ''' <summary>
    ''' The taxpayer registration operations of the test service, which efile25 calls on
    ''' WSProcessTransactionT (the production service, pr.gobierno.hacienda.hws, has the same two).
    ''' </summary>
    Partial Public Class CorpEtieServices

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices/CitizenRegistration", RequestNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", ResponseNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CitizenRegistration(ByVal UserInformation As Users) As Response
            Dim results() As Object = Me.Invoke("CitizenRegistration", New Object() {UserInformation})
            Return CType(results(0),Response)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices/CitizenPINRegistration", RequestNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", ResponseNamespace:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CitizenPINRegistration(ByVal UserInformation As UserPinInformation) As Response
            Dim results() As Object = Me.Invoke("CitizenPINRegistration", New Object() {UserInformation})
            Return CType(results(0),Response)
        End Function
    End Class

    ''' <summary>A taxpayer's user, registered with the prior year's tax and refund (usuarioT).</summary>
    <System.SerializableAttribute(),  _
     XmlTypeAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices")>  _
    Public Class Users
        Public Property Name As String
        Public Property LastName As String
        Public Property SecondLastName As String
        Public Property SocialSecurity As String
        Public Property UserName As String
        Public Property Password As String
        Public Property HomeLine1 As String
        Public Property HomeLine2 As String
        Public Property HomeCity As String
        Public Property HomeZip5 As String
        Public Property HomeZip4 As String
        Public Property PostalLine1 As String
        Public Property PostalLine2 As String
        Public Property PostalCity As String
        Public Property PostalState As String
        Public Property PostalZip5 As String
        Public Property PostalZip4 As String
        Public Property Phone As String
        Public Property Fax As String
        Public Property Email As String
        Public Property TaxDetermined As Decimal
        Public Property Refund As Boolean
        Public Property RefundAmount As Decimal
        Public Property SoftwareVendorId As String
        Public Property SoftwareVendorPassword As String
        Public Property SoftwareCertificate As String
    End Class

    ''' <summary>A taxpayer's user, registered with the PIN the Treasury sent (userpininfoT).</summary>
    <System.SerializableAttribute(),  _
     XmlTypeAttribute([Namespace]:="http://corpetie.hacienda.gobierno.pr/CorpEtieServices/CorpEtieServices")>  _
    Public Class UserPinInformation
        Public Property UserType As String
        Public Property TaxPayerSSNo As String
        Public Property SpouseSSNo As String
        Public Property PIN As String
        Public Property Name As String
        Public Property LastName As String
        Public Property SecondLastName As String
        Public Property SocialSecurity As String
        Public Property UserName As String
        Public Property Password As String
        Public Property HomeLine1 As String
        Public Property HomeLine2 As String
        Public Property HomeState As String
        Public Property HomeCity As String
        Public Property HomeZip5 As String
        Public Property HomeZip4 As String
        Public Property PostalLine1 As String
        Public Property PostalLine2 As String
        Public Property PostalCity As String
        Public Property PostalState As String
        Public Property PostalZip5 As String
        Public Property PostalZip4 As String
        Public Property Phone As String
        Public Property Fax As String
        Public Property Email As String
        Public Property SoftwareVendorId As String
        Public Property SoftwareVendorPassword As String
        Public Property SoftwareCertificate As String
    End Class

End Namespace
