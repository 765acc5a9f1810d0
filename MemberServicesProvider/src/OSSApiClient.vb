' Sends hand-built SOAP envelopes by HTTP POST to the endpoint in Url, authenticating with
' whatever Credentials holds at call time. The constructor sets only the URL, so Credentials must
' be assigned first if the service needs it. Each method inserts caller values through XmlEscape,
' writes the envelope and then reads the response synchronously. GetEncryptString picks out four
' fields and flags an error from a non-zero return code, while the two getLogin methods return the
' loaded response document for the caller to inspect.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityMemberServices
Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Xml
Imports MemberServicesProvider.WSMemberServices
Imports MemberServicesProvider.Constant
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security


Public Class OSSApiClient


#Region " Properties "

    ''' <summary>
    ''' Endpoint for every request; read at each call, so changing Url redirects later calls.
    ''' </summary>
    Private _url As String

    Public Property Url() As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
        End Set
    End Property

    ''' <summary>
    ''' Handed unchanged to each HttpWebRequest; Nothing sends requests without credentials.
    ''' </summary>
    Private _credentials As ICredentials

    Public Property Credentials() As ICredentials
        Get
            Return _credentials
        End Get
        Set(ByVal value As ICredentials)
            _credentials = value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Leaves Credentials as Nothing.
    ''' </summary>
    Public Sub New(ByVal url As String)
        Me._url = url
    End Sub


    Public Function GetEncryptString(request As GetEncryptStringRequest) _
    As GetEncryptStringResponse
        Dim GetEncryptStringRequestXML As String = "<soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:soapenc=""http://schemas.xmlsoap.org/soap/encoding/"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><getEncryptStringRequest xmlns=""messaging.ossapi.toolhost.corp.example""><accountNumber>{0}</accountNumber><auditUser>{1}</auditUser><clientIP>{2}</clientIP><source>dotcom</source><userName>{3}</userName><target>ist:link=accounts</target></getEncryptStringRequest></soap:Body></soap:Envelope>"
        ' Placeholders 0 to 3 take account number, audit user, source IP and user name in that
        ' order, while source and target stay fixed; for example an AuditUser of a&b is written as
        ' a&amp;b.
        GetEncryptStringRequestXML = String.Format(GetEncryptStringRequestXML, XmlEscape(request.AccountNumber), XmlEscape(request.AuditUser), XmlEscape(request.SourceIPAddress), XmlEscape(request.UserName))

        Dim response = New GetEncryptStringResponse()
        ' WebRequest.Create throws if Url is Nothing or not a valid URI, and the cast requires an
        ' http or https address.
        Dim httpRequest As HttpWebRequest = DirectCast(WebRequest.Create(Url), HttpWebRequest)
        httpRequest.ContentType = "text/xml;charset=""utf-8"""
        httpRequest.Accept = "text/xml"
        httpRequest.Method = "POST"
        httpRequest.Credentials = Credentials

        httpRequest.Headers.Add("SOAPAction", "OSSRequest")

        Using requestStream = httpRequest.GetRequestStream()
            ' Encoding.ASCII sends any non-ASCII character left after escaping as '?'; closing the
            ' writer completes the request body before GetResponse.
            Using writer = New StreamWriter(requestStream, System.Text.Encoding.ASCII)
                writer.Write(GetEncryptStringRequestXML)
            End Using
        End Using

        ' GetResponse throws WebException for HTTP error statuses, such as a fault returned with
        ' status 500, so such replies never reach the parsing below.
        Using webResponse As WebResponse = httpRequest.GetResponse()
            Using reader As New XmlTextReader(webResponse.GetResponseStream())
                While reader.Read()

                    If reader.NodeType = XmlNodeType.Element Then
                        ' Names are matched with their th: prefix; unlisted elements are skipped
                        ' and fields not found keep their defaults. Each value is read with
                        ' ReadString, which stops on the end tag, so the loop's Read then reaches
                        ' the next element even with no whitespace between them.
                        Select Case reader.Name
                            Case "th:result"
                                response.AuthString = reader.ReadString().Trim()
                            Case "th:returnCode"
                                ' XmlConvert.ToInt32 throws FormatException on non-integer text,
                                ' ending the call without a response.
                                response.ReturnCode = XmlConvert.ToInt32(reader.ReadString())
                            Case "th:returnString"
                                response.Status = reader.ReadString().Trim()
                            Case "th:roundTrip"
                                ' XmlConvert reads the invariant XML number format, so 0.25 parses
                                ' the same on any server culture.
                                response.RoundTrip = XmlConvert.ToDecimal(reader.ReadString())
                        End Select
                    End If
                End While
            End Using
        End Using

        'set error
        If response.ReturnCode <> 0 Then
            ' Reached only for a non-zero code, positive or negative; the returnString text
            ' becomes the error message.
            response.ExceptionMessage = response.Status
            response.Exception = True
        End If

        Return response
    End Function

    ''' <summary>
    ''' Posts a getLogin OSSRequest carrying the account number and returns the whole SOAP response
    ''' envelope unparsed.
    ''' </summary>
    Function GetLoginIDResponseXMLdoc(request As GetLoginRequest) As XmlDocument

        Dim messageDoc = New XmlDocument()
        ' The value sits inside a double-quoted attribute; XmlEscape turns a quote into &quot; so
        ' it cannot close the attribute early.
        Dim GetLoginIDRequestXML As String = "<soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:soapenc=""http://schemas.xmlsoap.org/soap/encoding/"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><OSSRequest method=""getLogin""  getAnswer=""true"" system=""mslogin""  accountNumber=""" & XmlEscape(request.AccountNumber) & """/></soap:Body></soap:Envelope>"
        Dim httpRequest As HttpWebRequest = DirectCast(WebRequest.Create(Url), HttpWebRequest)
        httpRequest.ContentType = "text/xml;charset=""utf-8"""
        httpRequest.Accept = "text/xml"
        httpRequest.Method = "POST"
        httpRequest.Credentials = Credentials
        ' The request header must be set so that the HttpWebRequest 
        ' knows to use the SOAP action supplied in the Web reference.
        httpRequest.Headers.Add("SOAPAction", "OSSRequest")

        Using requestStream = httpRequest.GetRequestStream()
            Using writer = New StreamWriter(requestStream, System.Text.Encoding.ASCII)
                writer.Write(GetLoginIDRequestXML)
            End Using
        End Using

        Using webResponse As WebResponse = httpRequest.GetResponse()
            ' The document is fully loaded before the Using disposes the response, so the returned
            ' XmlDocument does not depend on the closed stream.
            messageDoc.Load(webResponse.GetResponseStream())
            Return messageDoc
        End Using

    End Function

    ''' <summary>
    ''' Builds the same request as GetLoginIDResponseXMLdoc, but the value goes into a username
    ''' attribute; that value is taken from request.AccountNumber.
    ''' </summary>
    Function GetLoginIDByUserNameResponseXMLdoc(request As GetLoginRequest) As XmlDocument

        Dim messageDoc = New XmlDocument()
        Dim GetLoginIDRequestXML As String = "<soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:soapenc=""http://schemas.xmlsoap.org/soap/encoding/"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><OSSRequest method=""getLogin""  getAnswer=""true"" system=""mslogin""  username=""" & XmlEscape(request.AccountNumber) & """/></soap:Body></soap:Envelope>"
        Dim httpRequest As HttpWebRequest = DirectCast(WebRequest.Create(Url), HttpWebRequest)
        httpRequest.ContentType = "text/xml;charset=""utf-8"""
        httpRequest.Accept = "text/xml"
        httpRequest.Method = "POST"
        httpRequest.Credentials = Credentials
        ' The request header must be set so that the HttpWebRequest 
        ' knows to use the SOAP action supplied in the Web reference.
        httpRequest.Headers.Add("SOAPAction", "OSSRequest")

        Using requestStream = httpRequest.GetRequestStream()
            Using writer = New StreamWriter(requestStream, System.Text.Encoding.ASCII)
                writer.Write(GetLoginIDRequestXML)
            End Using
        End Using

        Using webResponse As WebResponse = httpRequest.GetResponse()
            messageDoc.Load(webResponse.GetResponseStream())
            Return messageDoc
        End Using

    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, so an unset field is sent empty;
    ''' SecurityElement.Escape then replaces &lt;, &gt;, &amp;, quote and apostrophe with entities.
    ''' </summary>
    Private Shared Function XmlEscape(ByVal value As Object) As String
        Return System.Security.SecurityElement.Escape(Convert.ToString(value))
    End Function


#End Region

End Class
