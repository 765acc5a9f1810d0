' Redirects matching page requests with a 301 before they are processed. Init hooks
' OnBeginRequest, which acts only on URLs containing ".aspx", ".asp" or ".html" and only when
' Application state holds the redirect XML. It looks up the local path, and a match ends the
' response with a Location header. Exceptions are logged at high severity, not rethrown.
Imports System.Web
Imports System.Web.SessionState
Imports System.Collections.Specialized
Imports System.Xml
Imports DraviVio.CommonEntities
Imports DraviVio.CommonEntities.Library

Public Class RedirectModule : Implements IHttpModule

#Region "Constants"
    Const OLDURL As String = "currentURL"
    Const NEWURL As String = "activeURL"
    Const PAGE As String = "page"
    Const REDIRECTS As String = "Redirects"
    Const RENNOTORHOST As String = "www.Rennotor.com"
#End Region

#Region "IHttpModule Members"
    ''' <summary>
    ''' Nothing to release: the module holds no resources of its own.
    ''' </summary>
    Public Sub Dispose() Implements System.Web.IHttpModule.Dispose
    End Sub

    ''' <summary>
    ''' Only BeginRequest is hooked; OnEndRequest is never attached here.
    ''' </summary>
    Public Sub Init(ByVal context As System.Web.HttpApplication) Implements System.Web.IHttpModule.Init
        AddHandler context.BeginRequest, AddressOf OnBeginRequest
    End Sub

    Public Sub OnBeginRequest(ByVal o As [Object], ByVal ea As EventArgs)
        Dim application As HttpApplication = CType(o, HttpApplication)
        Dim context As HttpContext = HttpContext.Current


        Try
            If Not context Is Nothing Then
                Dim strFormat As String = context.Request.Url.ToString()
                ' The test runs on the whole lowercased URL, query string included, and ".asp"
                ' also matches ".aspx". For example, "/a/Page.ASPX?x=1" passes and "/img/logo.png"
                ' does not.
                If strFormat.ToLower.Contains(".aspx") OrElse strFormat.ToLower.Contains(".asp") OrElse strFormat.ToLower.Contains(".html") Then
                    If Not context.Application("redirects") Is Nothing Then
                        Dim currentURL As String = context.Request.Url.LocalPath.ToString()
                        ' Only the returned URL is used. The page name goes in by value, so the
                        ' lookup's assignment to it stays local.
                        Dim strNewURL As String = RedirectURL(currentURL, PAGE)
                        If Not strNewURL Is Nothing Then
                            ' True ends the response right after the status and header are
                            ' written.
                            Redirect301(strNewURL, True)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Common.LogException(ex, Enumerations.ExceptionSeverity.High)
        End Try
    End Sub

    Public Sub OnEndRequest(ByVal o As [Object], ByVal ea As EventArgs)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Scans the same XML layout as the handler: the first root child whose currentURL attribute
    ''' matches case-insensitively supplies activeURL, and no match returns Nothing.
    ''' </summary>
    Private Function RedirectURL(ByVal currentURL As String, ByVal pageName As String) As String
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
    ''' Writes nothing for an empty URL; a Nothing URL would throw at the Equals call.
    ''' </summary>
    Private Sub Redirect301(ByVal url As String, ByVal endResponse As Boolean)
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
#End Region

End Class
