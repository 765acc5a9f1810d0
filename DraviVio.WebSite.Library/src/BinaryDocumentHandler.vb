' Serves a stored document over HTTP by its numeric ID. ProcessRequest reads the ID parameter, and
' GetDocument then registers the client channel, initializes a BLSiteManager and fetches a pair of
' MIME type and bytes. The bytes are written as the whole response with that type, and PDFs are
' sent as an attachment. Failures are logged at Informational severity instead of surfacing an
' error page.
Option Explicit On
Option Strict On
Imports System
Imports System.Collections.Generic
Imports System.Web
''' <summary>
''' BinaryDocumentHHandler used to output PDF's from the Standard Article System
''' </summary>
''' <remarks></remarks>
Public Class BinaryDocumentHandler
    Implements System.Web.IHttpHandler

#Region "Private Constants"
    Private Const HTMLTYPE As String = "text/HTML"
    Private Const GIFTYPE As String = "image/GIF"
    Private Const JPEGTYPE As String = "image/JPEG"
    Private Const TEXTTYPE As String = "text/plain"
    Private Const WORDTYPE As String = "Application/msword"
    Private Const EXCELTYPE As String = "Application/x-msexcel"
    Private Const PDFTYPE As String = "Application/pdf"
#End Region

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
    End Sub

#Region " IHttpHandler Members "


    ''' <summary>
    ''' Sets that this can be reused
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsReusable() As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            ' True lets ASP.NET reuse one instance across requests; the class holds only constants
            ' and no per-request fields.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Process Incomming Request
    ''' </summary>
    ''' <param name="context"></param>
    ''' <remarks></remarks>
    Public Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        Try
            If Not context Is Nothing Then

                'get the id from the query
                Dim query As String = context.Request.Params("ID")

                ' Params searches the query string, form, cookies and server variables for ID. A
                ' missing or empty ID is logged and nothing is written.
                If Not String.IsNullOrEmpty(query) Then
                    Dim sdata As KeyValuePair(Of String, Byte()) = Me.GetDocument(query)
                    Dim bdata() As Byte = sdata.Value
                    ' A pair with no bytes leaves the response untouched, so the client gets an
                    ' empty body.
                    If Not bdata Is Nothing Then
                        context.Response.Clear()
                        context.Response.ClearContent()
                        ' Clearing first discards anything already buffered. With buffering on,
                        ' the Flush below sends headers and body together.
                        context.Response.Buffer = True

                        context.Response.ContentType = sdata.Key

                        ' The comparison is made after lowering, so a key of "Application/PDF"
                        ' also gets the header. For ID 42 the file name is SupportArticle42.pdf.
                        If context.Response.ContentType.ToLower.Equals("application/pdf") Then
                            context.Response.AddHeader("content-disposition", "attachment;filename=SupportArticle" + query.ToString + ".pdf")
                        End If

                        context.Response.BinaryWrite(bdata)

                        context.Response.Flush()
                        ' Completes the request after the flush so no later page output is
                        ' appended to the binary body.
                        context.ApplicationInstance.CompleteRequest()
                    End If
                Else
                    Common.LogException(New Exception("Need Document ID to retrive Document"), DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.Informational)
                End If
            End If

        Catch ex As Exception
            ' Also catches the InvalidCastException that GetDocument raises for a non-numeric ID
            ' such as "abc".
            Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.Informational)
        End Try
    End Sub

#Region "Private Methods"

    Private Function GetDocument(ByVal id As String) As KeyValuePair(Of String, Byte())
        Dim ClientProxy As BLSiteManager = New BLSiteManager()
        ' The channel must be registered before the proxy is initialized and called;
        ' RegisterChannels does nothing when any channel already exists.
        Common.RegisterChannels()
        ClientProxy.Initialize(Nothing)
        Return ClientProxy.GetBinaryDocument(CType(id, Integer))

    End Function

    ''' <summary>
    ''' Lower-cases the name first, so "PDF" and "pdf" both map to PDFTYPE, and any unrecognised
    ''' name falls back to text/plain. A Nothing argument raises on ToLower.
    ''' </summary>
    Private Function GetMIMEType(ByVal type As String) As String
        Dim tType As String = type.ToLower
        If tType = "pdf" Then
            Return PDFTYPE
        ElseIf tType = "html" Then
            Return HTMLTYPE
        ElseIf tType = "gif" Then
            Return GIFTYPE
        ElseIf tType = "jpeg" Then
            Return JPEGTYPE
        ElseIf tType = "word" Then
            Return WORDTYPE
        ElseIf tType = "excel" Then
            Return EXCELTYPE
        Else
            Return TEXTTYPE
        End If
    End Function

#End Region

#End Region
End Class
