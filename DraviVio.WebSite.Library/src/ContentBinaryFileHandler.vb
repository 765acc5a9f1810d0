Imports System
Imports System.Web
Imports DraviVio.CommonEntities.Library


    ''' <summary>
    ''' BinaryFileHandler used to output BINARYFILE from the ContentManagement System
    ''' </summary>
    ''' <remarks></remarks>
Public Class ContentBinaryFileHandler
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
        ' Create a variable for the binary file
        Dim BinaryFileItem As ContentSchema.BINARYFILE = Nothing
        'Get tha response context
        Dim request As HttpRequest = context.Request
        Dim response As HttpResponse = context.Response
        Try

            ' Two slots: only the first is set to "/", and the second keeps its default null
            ' character, which Split also uses.
            Dim delimStr As Char() = New Char(1) {}
            Dim requestPageParts As String()
            Dim requestURL As String = request.RawUrl
            Dim BinaryFileName As String
            Dim BinaryFileExtension As String
            delimStr(0) = "/"c
            'This logic is enhansable at the point, you can break it down by extension
            'to perfomance posibly better then parsing the string
            If InStr(requestURL, ".ccswf") > 0 Then
                'Most Likly a flash movie
                requestPageParts = requestURL.Split(delimStr, StringSplitOptions.RemoveEmptyEntries)
                ' InStr finds the marker anywhere in the raw URL. "/media/intro.ccswf" gives
                ' last part "intro.ccswf", name "intro" and cache key
                ' "*CMSBinaryFiles*intro.swf".
                BinaryFileName = Replace(requestPageParts(UBound(requestPageParts)), ".ccswf", "")
                BinaryFileExtension = ".swf"
                response.ContentType = "application/x-shockwave-flash"
            ElseIf InStr(requestURL, ".ccxml") > 0 Then
                'Most Likly a XML file
                requestPageParts = requestURL.Split(delimStr, StringSplitOptions.RemoveEmptyEntries)
                ' Same parsing as above. "/data/menu.ccxml" gives key
                ' "*CMSBinaryFiles*menu.xml".
                BinaryFileName = Replace(requestPageParts(UBound(requestPageParts)), ".ccxml", "")
                BinaryFileExtension = ".xml"
                response.ContentType = "text/xml"
            Else
                ' you dont need any addintial proccessing for this item so we wont output it here
                Return
            End If

            'Try and retrive the item from the cache
            If context.Cache("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension) Is Nothing Then
                'Retrive BinaryFile from database
                Try
                    ' A lookup failure ends the request here without caching anything, so the
                    ' next request tries the lookup again.
                    BinaryFileItem = GetBinaryFile(BinaryFileName, BinaryFileExtension)
                Catch ex As Exception
                    Return
                End Try
                'Binary file wasnt in the Database at this point Nothing is returned in and exception is thrown
                'Exprired content has already been pulled at this point the only thing left to do is publish it
                'to default pages

                'Create a new instance of the content manager for the published state content
                Dim cm As BLContentManager = New BLContentManager()
                ' Absolute expiry taken from the content manager. There is no sliding
                ' expiration, so cache hits never extend an entry's life.
                Dim cacheExpiration As DateTime = cm.GenerateContentCacheExpirationDate

                ' When no data came back, a two-byte zero array is cached instead, at low
                ' priority until cacheExpiration. Repeat requests for a missing file then
                ' skip the database and receive those two bytes.
                If Not BinaryFileItem.m_BinaryFileData Is Nothing Then
                    'determine the apropriate position of this entry in the cache based on the content type
                    Select Case BinaryFileExtension.ToLower()
                        'If This is a .swf file then leave it in the cache at a below normal priority
                        Case ".swf"
                            ' BelowNormal priority: under memory pressure these go before
                            ' normal-priority items but after Low ones.
                            context.Cache.Insert("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension, BinaryFileItem.m_BinaryFileData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.BelowNormal, Nothing)
                            'This is a xml file then leave it in the cache at a below normal priority
                        Case ".xml"
                            context.Cache.Insert("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension, BinaryFileItem.m_BinaryFileData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.BelowNormal, Nothing)
                            ' this is a flash video, cache it with a low priority
                        Case ".flv"
                            context.Cache.Insert("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension, BinaryFileItem.m_BinaryFileData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.Low, Nothing)
                            'cache the file with a low priority, so it will be removed first in case of high memory usage
                        Case Else
                            ' Low priority entries are the first evicted under memory
                            ' pressure.
                            context.Cache.Insert("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension, BinaryFileItem.m_BinaryFileData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.Low, Nothing)
                    End Select

                Else
                    'Binary file wasnt in the Database or the cache at this point Nothing
                    'is cached and the application isnt forced to hit the database until the item is expired 

                    'Try setting the BinaryFile data to something non nothing so we dont get a NullReference exception
                    Dim nullBinaryFileData(1) As Byte

                    'Cache the placeholder and let the cache evict it under memory pressure
                    context.Cache.Insert("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension, nullBinaryFileData, Nothing, cacheExpiration, Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.Low, Nothing)

                End If

            Else
                ' Cache hit: the stored bytes are served as they are, including the two-byte
                ' placeholder.
                BinaryFileItem.m_BinaryFileData = CType(context.Cache("*CMSBinaryFiles*" & BinaryFileName & BinaryFileExtension), Byte())

            End If
            ' The content type was already set from the URL marker before any lookup.
            If Not BinaryFileItem.m_BinaryFileData Is Nothing Then
                response.BinaryWrite(BinaryFileItem.m_BinaryFileData)
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "Content Retrival Methods"

    ''' <summary>
    ''' Registers the remoting channel before the business call. The first argument is always
    ''' Nothing here.
    ''' </summary>
    Private Function GetBinaryFile(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String) As ContentSchema.BINARYFILE
        Try
            'Create a new instance of the content manager for the published state content
            Dim cm As BLContentManager = New BLContentManager()
            DraviVio.WebSite.Library.Common.RegisterChannels()
            Return cm.GetBinaryFile(Nothing, BinaryFileName, BinaryFileExtension)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

End Class
