<%@ WebService Language="VB" Class="Stubs.Services.EBS.ServiceabilityService" %>
