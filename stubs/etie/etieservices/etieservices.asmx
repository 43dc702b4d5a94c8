<%-- Stand-in for the tax agency's e-file web service EtieServices (production address); the code is EtieStandIn.EtieServices in stubs/host/EtieServices.cs. --%>
<%@ WebService Language="C#" Class="EtieStandIn.EtieServices" %>
