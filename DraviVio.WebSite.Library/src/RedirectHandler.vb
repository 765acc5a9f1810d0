' Answers a request with a 301 redirect. ProcessRequest looks the request's local path up in the
' redirect XML kept as a string in Application state. It then replaces the result with a fixed
' support page, so each request reaching this handler is sent there. Redirect301 writes the status
' and Location header but leaves the response running. Any exception is logged at high severity
' rather than rethrown.
Imports System.Web
Imports System.Web.SessionState
Imports System.Xml
Imports DraviVio.CommonEntities
Imports DraviVio.CommonEntities.Library

Public Class RedirectHandler : Implements IHttpHandler

#Region "Constants"
    ''' <summary>
    ''' Attribute names read from each redirect entry, plus the Application key holding the redirect
    ''' XML.
    ''' </summary>
    Const OLDURL As String = "currentURL"
    Const NEWURL As String = "activeURL"
    Const PAGE As String = "page"
    Const REDIRECTS As String = "Redirects"

    Const RENNOTORHOST As String = "www.Rennotor.com"
#End Region

    ''' <summary>
    ''' False, so ASP.NET does not pool this handler and creates one per request.
    ''' </summary>
    Public ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim CurrentPage As String
        Try
            Dim strLocalPath As String
            If Not context Is Nothing Then
                Dim HostName As String = context.Request.Url.Host

                If String.Compare(RENNOTORHOST, HostName, True) = 0 OrElse String.Compare("UI", HostName, True) = 0 OrElse String.Compare("cc2uatx", HostName, True) = 0 Then
                    strLocalPath = context.Request.Url.LocalPath.ToString()
                Else
                    strLocalPath = context.Request.Url.LocalPath.ToString()
                End If

                ' If this lookup throws, for example because the redirect XML is missing or
                ' malformed, the catch logs it and no redirect is sent. The fixed target is only
                ' assigned after the lookup returns.
                Dim strNewURL As String = RedirectURL(strLocalPath, CurrentPage)
                'BEGIN Work-round
                strNewURL = "/visitors/Support.aspx"
                CurrentPage = "Support.aspx"
                'END Work-round
                If Not strNewURL Is Nothing Then
                    ' Passing False leaves the response open, so the status and header go out with
                    ' whatever output follows.
                    Redirect301(strNewURL, CurrentPage, False)
                End If

            End If

        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.High)
        End Try
    End Sub

    ''' <summary>
    ''' Parses the XML on each call with no resolver, so external references are not fetched. The
    ''' first root child whose currentURL attribute matches case-insensitively wins, so "/Old.aspx"
    ''' matches a request for "/old.aspx". Each child must carry all three attributes, or a
    ''' NullReferenceException follows.
    ''' </summary>
    Private Function RedirectURL(ByVal currentURL As String, ByRef pageName As String) As String
        Dim xmlRedirect As New XmlDocument
        xmlRedirect.XmlResolver = Nothing
        xmlRedirect.LoadXml(CType(HttpContext.Current.Application(REDIRECTS), String))

        Dim xmlNode As XmlNode = xmlRedirect.DocumentElement

        If Not xmlNode Is Nothing Then
            For Each node As XmlNode In xmlNode.ChildNodes
                'To handle the case sensitiveness related issue
                If String.Compare(node.Attributes(OLDURL).Value, currentURL, True) = 0 Then
                    pageName = node.Attributes(PAGE).Value
                    Return node.Attributes(NEWURL).Value
                End If
            Next
        End If

        Return Nothing
    End Function


    ''' <summary>
    ''' An empty URL sends nothing. With endResponse True, Response.End stops the request once the
    ''' header is set.
    ''' </summary>
    Private Sub Redirect301(ByVal url As String, ByVal page As String, ByVal endResponse As Boolean)
        Dim objContext As HttpContext = HttpContext.Current

        If Not objContext Is Nothing Then

            If Not url.Equals(String.Empty) Then
                objContext.Response.Status = "301 Moved Permanently"
                objContext.Response.AddHeader("Location", url)
                If endResponse Then
                    objContext.Response.End()
                End If
            End If
        End If

    End Sub

End Class
