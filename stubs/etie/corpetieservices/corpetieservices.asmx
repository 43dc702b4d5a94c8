<%-- Stand-in for the tax agency's test e-file web service CorpEtieServices (with the registration operations the program calls on it), sharing the test records; the code is EtieStandIn.CorpEtieServices in stubs/host/EtieServices.cs. --%>
<%@ WebService Language="C#" Class="EtieStandIn.CorpEtieServices" %>
