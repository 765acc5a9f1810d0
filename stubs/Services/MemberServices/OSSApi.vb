' Answers each POST by first checking the optional Basic credentials, then loading the body as XML
' and choosing the operation. A getEncryptStringRequest wins over an OSSRequest when both are
' present, and any other body gets returnCode 2. Lookups run under the same SyncLock on Logins
' that WSInterfacesService takes, so a login it adds or renames is seen whole. The auth string is
' a SHA-256 over the fields joined with "|" and the request's start time, so it changes with each
' call. roundTrip is appended last, outside the lock, to every reply that gets past the
' credentials check.
Imports System.Web
Imports System.Xml

''' <summary>
''' Stand-in for the OSS API (SOAP action OSSRequest, hand-built messages) that
''' MemberServicesProvider's OSSApiClient calls: getEncryptStringRequest (the auth string of
''' the account tools link) and OSSRequest method getLogin by accountNumber (the account's latest
''' login) or username, with the login's security question and answer from MemberData. The
''' reply's elements carry the th: prefix the client reads them by, written one after another with
''' no whitespace between them, as a server may send them. With OSSAPI.USER set in Web.config, a
''' request without that user's Basic credentials (OSSAPI.PASSWORD) gets a 401 challenge.
''' </summary>
Namespace MemberServices

    Public Class OSSApi
        Implements IHttpHandler

        Private Const Ns As String = "messaging.ossapi.toolhost.corp.example"

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim user As String = Configuration.WebConfigurationManager.AppSettings("OSSAPI.USER")
            If Not String.IsNullOrEmpty(user) AndAlso context.Request.Headers("Authorization") <> "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(user & ":" & Configuration.WebConfigurationManager.AppSettings("OSSAPI.PASSWORD"))) Then
                context.Response.StatusCode = 401
                context.Response.AddHeader("WWW-Authenticate", "Basic realm=""OSSApi""")
                Return
            End If
            Dim started As Date = Date.Now
            Dim doc As New XmlDocument
            doc.Load(context.Request.InputStream)
            Dim reply As New List(Of KeyValuePair(Of String, String))
            Dim encrypt As XmlElement = doc.GetElementsByTagName("getEncryptStringRequest", Ns).OfType(Of XmlElement).FirstOrDefault()
            Dim request As XmlElement = doc.GetElementsByTagName("OSSRequest").OfType(Of XmlElement).FirstOrDefault()
            SyncLock Logins
                If encrypt IsNot Nothing Then
                    Dim accountNumber As String = encrypt("accountNumber", Ns)?.InnerText
                    Dim userName As String = encrypt("userName", Ns)?.InnerText
                    Dim l As Login = FindLogin(userName)
                    If l Is Nothing OrElse l.AccountNumber <> accountNumber Then
                        reply.Add(New KeyValuePair(Of String, String)("returnCode", "1"))
                        reply.Add(New KeyValuePair(Of String, String)("returnString", "No login " & userName & " on account " & accountNumber))
                    Else
                        Dim clear As String = String.Join("|", accountNumber, userName, encrypt("auditUser", Ns)?.InnerText, encrypt("clientIP", Ns)?.InnerText, encrypt("target", Ns)?.InnerText, started.ToString("o"))
                        Using sha As New System.Security.Cryptography.SHA256Managed
                            reply.Add(New KeyValuePair(Of String, String)("result", Convert.ToBase64String(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(clear)))))
                        End Using
                        reply.Add(New KeyValuePair(Of String, String)("returnCode", "0"))
                        reply.Add(New KeyValuePair(Of String, String)("returnString", "SUCCESS"))
                    End If
                ElseIf request IsNot Nothing AndAlso request.GetAttribute("method") = "getLogin" Then
                    Dim l As Login = If(request.HasAttribute("username"), FindLogin(request.GetAttribute("username")),
                                        Logins.FindLast(Function(x) x.AccountNumber = request.GetAttribute("accountNumber")))
                    If l Is Nothing Then
                        reply.Add(New KeyValuePair(Of String, String)("returnString", "FAILURE: no login found"))
                    Else
                        reply.Add(New KeyValuePair(Of String, String)("returnString", "SUCCESS"))
                        reply.Add(New KeyValuePair(Of String, String)("username", l.UserName))
                        If l.Question IsNot Nothing Then reply.Add(New KeyValuePair(Of String, String)("secQuestion", l.Question))
                        If l.Answer IsNot Nothing AndAlso request.GetAttribute("getAnswer") = "true" Then reply.Add(New KeyValuePair(Of String, String)("secAnswer", l.Answer))
                    End If
                Else
                    reply.Add(New KeyValuePair(Of String, String)("returnCode", "2"))
                    reply.Add(New KeyValuePair(Of String, String)("returnString", "Unknown request"))
                End If
            End SyncLock
            reply.Add(New KeyValuePair(Of String, String)("roundTrip", (Date.Now - started).TotalSeconds.ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)))
            context.Response.ContentType = "text/xml"
            context.Response.Write("<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & vbLf & "<th:OSSResponse xmlns:th=""" & Ns & """>" & vbLf)
            For Each field As KeyValuePair(Of String, String) In reply
                context.Response.Write("<th:" & field.Key & ">" & System.Security.SecurityElement.Escape(field.Value) & "</th:" & field.Key & ">")
            Next
            context.Response.Write("</th:OSSResponse>" & vbLf & "</soap:Body></soap:Envelope>")
        End Sub
    End Class
End Namespace
