' Implements the base search provider contract against a database reached through the Enterprise
' Library data block. The constructor builds the Database object, and every search and
' registration call then issues a stored-procedure command through it. SearchSite and
' SearchSupport share the same parameter setup and row-mapping loop: they HTML-encode the search
' text on the way in and HTML-decode the columns on the way out. They differ in the procedure they
' call and in how result URLs are built. Failures in the search and XML methods come back inside
' the returned result object, while registration failures are rethrown wrapped in a new exception.
Imports DraviVio.CommonEntities.Library
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Web
Imports System.Diagnostics
Imports Microsoft.Practices.EnterpriseLibrary.Data

Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.ISearchProvider

#Region "Writable Properties"

    ''' <summary>
    ''' Only RegisterForUpdates uses this field, and it replaces the command on each call; the
    ''' search methods build local commands instead.
    ''' </summary>
    Private _cmd As Data.Common.DbCommand
    ''' <summary>
    ''' Assigned once in the constructor and used by every data call in the class.
    ''' </summary>
    Private _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

    Private Property DB() As Microsoft.Practices.EnterpriseLibrary.Data.Database
        Get
            Return _db
        End Get
        Set(ByVal value As Microsoft.Practices.EnterpriseLibrary.Data.Database)
            _db = value
        End Set
    End Property

    Private Property CMD() As Data.Common.DbCommand
        Get
            Return _cmd
        End Get
        Set(ByVal value As Data.Common.DbCommand)
            _cmd = value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Sub New()
        ' The connection is looked up by this fixed configuration name, so each instance talks to
        ' the same database.
        DB = DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")

    End Sub

    Public Shared Shadows Function Instance() As ProviderManager
        Return Nothing
    End Function

#End Region

#Region "ISearchProvider"
    ''' <summary>
    ''' Runs SUPPORT.SEARCH_SITE and maps each returned row to a SearchResult. Any exception is
    ''' caught below and returns the response with its error fields set, together with whatever rows
    ''' were mapped before the failure.
    ''' </summary>
    Public Overrides Function SearchSite(ByVal SearchString As String) As DraviVio.CommonEntities.Library.IProviderResults
        Dim oResponse As New EntitySearch.SearchSiteResponse
        Try
            Dim command As Data.Common.DbCommand = DB.GetStoredProcCommand("SUPPORT.SEARCH_SITE")
            Dim f As Data.Common.DbParameter = command.CreateParameter

            With f
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@SEARCHSTRING"
                ' The procedure receives the HTML-encoded text, so "a<b" is sent as "a&lt;b"; the
                ' columns read below are HTML-decoded to match.
                .Value = HttpUtility.HtmlEncode(SearchString)
            End With
            command.Parameters.Add(f)

            ' The inner Try disposes the reader whether or not the mapping loop throws; an
            ' exception from the loop still reaches the outer Catch.
            Dim reader As Data.IDataReader = DB.ExecuteReader(command)
            Try
                ' The list is created before reading, so a query with no rows returns an empty
                ' list.
                oResponse.SearchResultCollection = New EntitySearch.SearchResultCollection
                oResponse.SearchResultCollection.results = New Generic.List(Of EntitySearch.SearchResult)
                While reader.Read
                    Dim s As New EntitySearch.SearchResult
                    ' These four columns go straight to HtmlDecode without a DBNull check; only
                    ' BINARYDOCUMENTMIMETYPE is tested before use.
                    s.DocumentID = HttpUtility.HtmlDecode(reader.Item("HTMLDOCUMENTID"))
                    s.ParentFolderID = HttpUtility.HtmlDecode(reader.Item("DOCUMENTFOLDERID"))
                    s.Title = HttpUtility.HtmlDecode(reader.Item("TITLE"))
                    s.Summary = HttpUtility.HtmlDecode(reader.Item("SUMMARY"))
                    If reader.Item("BINARYDOCUMENTMIMETYPE") IsNot DBNull.Value Then
                        s.BinaryDocumentMimeType = HttpUtility.HtmlDecode(reader.Item("BINARYDOCUMENTMIMETYPE"))
                    End If

                    ' ToString on a DBNull gives an empty string, so a null MIMETYPE matches no
                    ' branch below and falls to the final Else.
                    Dim sParentMimeType As String = HttpUtility.HtmlDecode(reader.Item("MIMETYPE").ToString)
                    ' The three binary types share one download URL; for example, DocumentID 42
                    ' gives GETBINARY.xbin?ID=42.
                    If sParentMimeType = "application/pdf" Then
                        s.MimeType = EntitySearch.MimeType.PDF
                        s.URL = "GETBINARY.xbin?ID=" & s.DocumentID.ToString
                    ElseIf sParentMimeType = "text/plain" Then
                        s.MimeType = EntitySearch.MimeType.TXT
                        s.URL = "GETBINARY.xbin?ID=" & s.DocumentID.ToString
                    ElseIf sParentMimeType = "application/msword" Then
                        s.MimeType = EntitySearch.MimeType.DOC
                        s.URL = "GETBINARY.xbin?ID=" & s.DocumentID.ToString
                    ElseIf sParentMimeType = "CONTENT" Then
                        s.MimeType = EntitySearch.MimeType.CONTENT_ARTICLE_FROM_DB
                        If reader.Item("USERCONTROLID") IsNot DBNull.Value Then
                            ' The URL joins the user-control value and document ID directly, then
                            ' the owner ID and owner type after commas; for example, "X", 7, 3 and
                            ' 2 give "X72" followed by ",3,2", that is "X7,3,2".
                            s.URL = reader.Item("USERCONTROLID") & reader.Item("HTMLDOCUMENTID") & "," & reader.Item("OWNERID") & "," & reader.Item("OWNERTYPEID")
                        Else
                            ' Reached when USERCONTROLID is DBNull; the document ID is left out,
                            ' and the URL is built around the owner values.
                            s.URL = reader.Item("USERCONTROLID") & "," & reader.Item("OWNERID") & "," & reader.Item("OWNERTYPEID")
                        End If
                    Else
                        ' Any other type, including the empty string from a null MIMETYPE, is
                        ' linked through the ../Visitors/ folder, unlike the bare Support.aspx
                        ' path used by SearchSupport.
                        s.MimeType = EntitySearch.MimeType.SUPPORT_ARTICLE_FROM_DB
                        s.URL = "../Visitors/Support.aspx?SupportArticleID=" & s.DocumentID.ToString

                    End If
                    ' The decoded text is converted to Single and Date; a value that cannot
                    ' convert throws and ends the whole search in the outer Catch.
                    s.Score = CType(HttpUtility.HtmlDecode(reader.Item("SCORE")), Single)
                    s.CreateDate = CType(HttpUtility.HtmlDecode(reader.Item("CREATEDATE")), Date)

                    ' RESULTTYPE 0 maps to Support and 1 maps to Site; any other value leaves
                    ' resultType unset.
                    Select Case CType(HttpUtility.HtmlDecode(reader.Item("RESULTTYPE")), Integer)
                        Case 0
                            s.resultType = EntitySearch.SearchResultType.Support
                        Case 1
                            s.resultType = EntitySearch.SearchResultType.Site
                    End Select

                    oResponse.SearchResultCollection.results.Add(s)
                End While
                ' Close runs only after a normal read; the Finally block disposes the reader on
                ' both paths.
                reader.Close()
            Finally
                If reader IsNot Nothing Then
                    reader.Dispose()
                End If
            End Try
            Return oResponse
        Catch ex As Exception
            ' Handle the error
            oResponse.Exception = True
            ' Callers must check the Exception flag. If the failure came before the reader opened,
            ' this method has not assigned SearchResultCollection.
            oResponse.ExceptionMessage = ex.Message
            oResponse.ExceptionStackTrace = ex.StackTrace
            Return oResponse
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Mirrors SearchSite but calls SUPPORT.SEARCH_SUPPORT. It has no CONTENT branch and builds
    ''' support URLs without the ../Visitors/ prefix.
    ''' </summary>
    Public Overrides Function SearchSupport(ByVal SearchString As String) As DraviVio.CommonEntities.Library.IProviderResults
        Dim oResponse As New EntitySearch.SearchSupportResponse
        Try
            Dim command As Data.Common.DbCommand = DB.GetStoredProcCommand("SUPPORT.SEARCH_SUPPORT")
            Dim f As Data.Common.DbParameter = command.CreateParameter

            With f
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@SEARCHSTRING"
                ' Encoded the same way as in SearchSite, so the procedure receives the same form
                ' of text from both searches.
                .Value = HttpUtility.HtmlEncode(SearchString)
            End With
            command.Parameters.Add(f)

            Dim reader As Data.IDataReader = DB.ExecuteReader(command)
            Try
                oResponse.SearchResultCollection = New EntitySearch.SearchResultCollection
                oResponse.SearchResultCollection.results = New Generic.List(Of EntitySearch.SearchResult)
                While reader.Read
                    Dim s As New EntitySearch.SearchResult
                    s.DocumentID = HttpUtility.HtmlDecode(reader.Item("HTMLDOCUMENTID"))
                    s.ParentFolderID = HttpUtility.HtmlDecode(reader.Item("DOCUMENTFOLDERID"))
                    s.Title = HttpUtility.HtmlDecode(reader.Item("TITLE"))
                    s.Summary = HttpUtility.HtmlDecode(reader.Item("SUMMARY"))
                    If reader.Item("BINARYDOCUMENTMIMETYPE") IsNot DBNull.Value Then
                        s.BinaryDocumentMimeType = HttpUtility.HtmlDecode(reader.Item("BINARYDOCUMENTMIMETYPE"))
                    End If

                    ' As in SearchSite, a null MIMETYPE becomes an empty string and lands in the
                    ' final Else.
                    Dim sParentMimeType As String = HttpUtility.HtmlDecode(reader.Item("MIMETYPE").ToString)
                    If sParentMimeType = "application/pdf" Then
                        s.MimeType = EntitySearch.MimeType.PDF
                        s.URL = "GETBINARY.xbin?ID=" & s.DocumentID.ToString
                    ElseIf sParentMimeType = "text/plain" Then
                        s.MimeType = EntitySearch.MimeType.TXT
                        s.URL = "GETBINARY.xbin?ID=" & s.DocumentID.ToString
                    ElseIf sParentMimeType = "application/msword" Then
                        s.MimeType = EntitySearch.MimeType.DOC
                        s.URL = "GETBINARY.xbin?ID=" & s.DocumentID.ToString
                    Else
                        s.MimeType = EntitySearch.MimeType.SUPPORT_ARTICLE_FROM_DB
                        ' For example, DocumentID 42 gives Support.aspx?SupportArticleID=42, which
                        ' is relative to the calling page.
                        s.URL = "Support.aspx?SupportArticleID=" & s.DocumentID.ToString
                    End If
                    s.Score = CType(HttpUtility.HtmlDecode(reader.Item("SCORE")), Single)
                    s.CreateDate = CType(HttpUtility.HtmlDecode(reader.Item("CREATEDATE")), Date)

                    ' Same mapping as SearchSite: 0 maps to Support, 1 maps to Site, and any other
                    ' value leaves resultType unset.
                    Select Case CType(HttpUtility.HtmlDecode(reader.Item("RESULTTYPE")), Integer)
                        Case 0
                            s.resultType = EntitySearch.SearchResultType.Support
                        Case 1
                            s.resultType = EntitySearch.SearchResultType.Site
                    End Select

                    oResponse.SearchResultCollection.results.Add(s)
                End While
                reader.Close()
            Finally

                If reader IsNot Nothing Then
                    reader.Dispose()
                End If

            End Try
            Return oResponse
        Catch ex As Exception
            ' Handle the error
            oResponse.Exception = True
            ' As in SearchSite, errors are returned in the response rather than thrown.
            oResponse.ExceptionMessage = ex.Message
            oResponse.ExceptionStackTrace = ex.StackTrace
            Return oResponse
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Returns the object stored under "SEARCHXML" in application state, wrapped in an
    ''' EntityUIRules result. A missing key yields Nothing in Data with no error. Outside a web
    ''' request HttpContext.Current is Nothing, so the access throws and the error fields are set.
    ''' </summary>
    Public Overrides Function GetSearchXML() As DraviVio.CommonEntities.Library.IProviderResults
        Dim rv As New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.EntityUIRules
        Try
            rv.Data = HttpContext.Current.Application("SEARCHXML")
            Return rv
        Catch ex As Exception
            ' Handle the error
            rv.Exception = True
            rv.ExceptionMessage = ex.Message
            rv.ExceptionStackTrace = ex.StackTrace
            Return rv
        End Try
    End Function


    ''' <summary>
    ''' Returns False for a Nothing argument without touching the database. Otherwise it returns
    ''' True once the procedure runs. Any failure, including an argument that is not a
    ''' RegisterForUpdatesRequest, is rethrown as an ApplicationException with the original as its
    ''' inner exception.
    ''' </summary>
    Public Overrides Function RegisterForUpdates(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As Boolean
        Try
            If obj IsNot Nothing Then
                Dim param As EntitySearch.RegisterForUpdatesRequest = CType(obj, EntitySearch.RegisterForUpdatesRequest)

                ' Replaces the shared CMD field, so the command from an earlier call is discarded.
                CMD = DB.GetStoredProcCommand("CUSTOMER.REGISTRATION_ADD")

                ' The ten parameter names must match those declared by CUSTOMER.REGISTRATION_ADD;
                ' values are passed as given, without the HTML encoding used by the searches.
                DB.AddInParameter(CMD, "@FirstName", DbType.String, param.FirstName)
                DB.AddInParameter(CMD, "@LastName", DbType.String, param.LastName)
                DB.AddInParameter(CMD, "@Street", DbType.String, param.Street)
                DB.AddInParameter(CMD, "@Apt", DbType.String, param.Apt)
                DB.AddInParameter(CMD, "@City", DbType.String, param.City)
                DB.AddInParameter(CMD, "@State", DbType.String, param.State)
                DB.AddInParameter(CMD, "@Zip", DbType.String, param.Zip)
                DB.AddInParameter(CMD, "@Phone", DbType.String, param.Phone)
                DB.AddInParameter(CMD, "@Email", DbType.String, param.Email)
                DB.AddInParameter(CMD, "@TrackingID", DbType.String, param.TrackingID)

                ' The affected-row count is not checked; success here means only that the call did
                ' not throw.
                DB.ExecuteNonQuery(CMD)

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Handle the error
            Throw New ApplicationException("Cannot Register customer at this time", ex)
        End Try
    End Function


#End Region


End Class
