Namespace fenroria.pr.gobierno.hacienda.hws

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub CitizenPINRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As CitizenPINRegistrationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub CitizenRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As CitizenRegistrationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub LoginSofwareProviderCompletedEventHandler(ByVal sender As Object, ByVal e As LoginSofwareProviderCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub LoginCompletedEventHandler(ByVal sender As Object, ByVal e As LoginCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UploadCompletedEventHandler(ByVal sender As Object, ByVal e As UploadCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UploadIVUCompletedEventHandler(ByVal sender As Object, ByVal e As UploadIVUCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub IVUMerchantRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As IVUMerchantRegistrationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub IVUQuerySingleFormStatusCompletedEventHandler(ByVal sender As Object, ByVal e As IVUQuerySingleFormStatusCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub IVUQueryAllFormsStatusCompletedEventHandler(ByVal sender As Object, ByVal e As IVUQueryAllFormsStatusCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub GetTaxFormConfirmationNumber_oldCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxFormConfirmationNumber_oldCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub GetTaxFormConfirmationNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxFormConfirmationNumberCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub TestEventLogCompletedEventHandler(ByVal sender As Object, ByVal e As TestEventLogCompletedEventArgs)

    '''<summary>The form whose confirmation number GetTaxFormConfirmationNumber looks up: 0 the credits return, 1 the short form, 2 the long form (tipoformaParaRecupera).</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://etie.hacienda.gobierno.pr/EtieServices/EtieServices")>  _
    Public Enum TaxFormType
        ShortFormCredits
        ShortForm
        LongForm
    End Enum

End Namespace
