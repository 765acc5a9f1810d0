<%@ Application Inherits="Gateway.Global" %>
