<%@ WebHandler Language="VB" Class="Stubs.Services.MemberServices.OSSApi" %>
