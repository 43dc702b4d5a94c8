<%-- Stand-in for the postal service's address-verify API (ShippingAPI.dll?API=Verify); the code is EtieStandIn.AddressVerify in stubs/host/AddressVerify.cs. --%>
<%@ WebHandler Language="C#" Class="EtieStandIn.AddressVerify" %>
