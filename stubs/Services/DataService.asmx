<%@ WebService Language="VB" Class="Stubs.Services.EBS.DataService" %>
