<%@ WebService Language="VB" Class="Stubs.Services.MemberServices.WSInterfacesService" %>
