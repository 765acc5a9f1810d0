Imports System
Imports System.Web
Imports DraviVio.CommonEntities.Library


''' <summary>
''' ImageHandler used to output images from the ContentManagement System
''' </summary>
''' <remarks></remarks>
Public Class ContentImageHandler
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' False, so ASP.NET creates a new instance for every request.
    ''' </summary>
    Public ReadOnly Property IsReusable() As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        ' Create a variable for the image 
        Dim imagi As ContentSchema.IMAGE = Nothing
        'Get tha response context
        Dim request As HttpRequest = context.Request
        Dim response As HttpResponse = context.Response
        Try

            Dim delimStr As Char() = New Char(1) {}
            Dim requestPageParts As String()
            Dim requestURL As String = request.RawUrl
            Dim ImageName As String
            delimStr(0) = "/"c

            'need to make sure this was actually requested by this handler not and accedent
            If InStr(requestURL, ".ccom") > 0 Then
                ' "/img/logo.ccom" gives name "logo" and cache key "*CMSImages*logo". Unlike
                ' binary file keys, the key carries no extension.
                requestPageParts = requestURL.Split(delimStr, StringSplitOptions.RemoveEmptyEntries)
                ImageName = Replace(requestPageParts(UBound(requestPageParts)), ".ccom", "")
            Else
                ' URLs without ".ccom" get an empty response.
                Return
            End If

            'Try and retrive the item from the cache
            If context.Cache("*CMSImages*" & ImageName) Is Nothing Then
                'Retrive Image from database
                Try
                    ' A lookup failure ends the request without caching anything, and the
                    ' checks below decide what gets cached.
                    imagi = GetImage(ImageName)
                Catch ex As Exception
                    Return
                End Try
                'Image wasnt in the Database at this point Nothing is returned in and exception is thrown
                'Create a new instance of the content manager for the published state content
                Dim cm As BLContentManager = New BLContentManager()
                Dim cacheExpiration As DateTime = cm.GenerateContentCacheExpirationDate

                ' Found images are cached NotRemovable until the absolute expiry, so memory
                ' pressure never evicts them. A missing image caches a two-byte zero
                ' placeholder at low priority, so repeat misses skip the database.
                If Not imagi.m_ImageData Is Nothing Then
                    'Cache the content so that the application can forget about it
                    context.Cache.Insert("*CMSImages*" & ImageName, imagi.m_ImageData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.NotRemovable, Nothing)

                Else
                    'Image wasnt in the Database or the cache at this point Nothing
                    'is cached and the application isnt forced to hit the database until the item is expired 

                    'Try setting the imagi data to something non nothing so we dont get a NullReference exception
                    Dim nullImagData(1) As Byte
                    'Cache the placeholder and let the cache evict it under memory pressure
                    context.Cache.Insert("*CMSImages*" & ImageName, nullImagData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.Low, Nothing)

                End If

            Else
                ' Cache hit: the bytes are served as stored, placeholder included.
                imagi.m_ImageData = CType(context.Cache("*CMSImages*" & ImageName), Byte())

            End If

            If Not imagi.m_ImageData Is Nothing Then
                ' Always sent as image/gif, whatever format the stored bytes are.
                response.ContentType = "image/gif"
                response.BinaryWrite(imagi.m_ImageData)
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "Content Retrival Methods"
    Private Function GetImage(ByVal ImageName As String) As ContentSchema.IMAGE
        Try
            'Create a new instance of the content manager for the published state content
            Dim cm As BLContentManager = New BLContentManager()
            DraviVio.WebSite.Library.Common.RegisterChannels()
            ' Registers the remoting channel before the business call.
            Return cm.GetImage(Nothing, ImageName)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
