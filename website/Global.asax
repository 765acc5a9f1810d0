<%@ Application Inherits="WebSite.Global" %>
