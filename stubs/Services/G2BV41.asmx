<%@ WebService Language="VB" Class="Stubs.Services.G2B.G2BV41Service" %>
