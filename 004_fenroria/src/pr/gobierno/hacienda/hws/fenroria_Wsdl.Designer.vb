Namespace fenroria.pr.gobierno.hacienda.hws

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub CitizenPINRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As CitizenPINRegistrationCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub CitizenRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As CitizenRegistrationCompletedEventArgs)

End Namespace
