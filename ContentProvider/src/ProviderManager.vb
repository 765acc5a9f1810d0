' Implements the content provider on SQL Server through Enterprise Library's SqlDatabase: each
' public override builds a stored-procedure command, binds parameters, runs it and shapes the
' result. Most reads rename the DataSet and its tables so that DataSet.GetXml emits fixed element
' names, and some nest a child table through a DataRelation. Other reads return a DataTable, a
' scalar or output-parameter text. Writes run ExecuteNonQuery, and schedule changes are followed
' by a content-status refresh. The cart methods save a nested bundle, service plan, customization
' and choice tree by chaining returned row IDs, then rebuild that tree from five result tables.
Imports DraviVio.CommonEntities
Imports DraviVio.CommonEntities.Library

Imports System.Data.SqlClient
Imports System
Imports System.Collections
Imports System.Text
Imports System.Data
Imports System.Xml
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql


''' <summary>
''' Every public member overrides a member of IContentProvider, so callers that hold the base type
''' reach these stored-procedure calls; one SqlDatabase serves the instance for its lifetime.
''' </summary>
Public Class ProviderManager
    Inherits IContentProvider

    ''' <summary>
    ''' Uses a fixed configuration key. DatabaseFactory.CreateDatabase looks the key up in the
    ''' application's connection-string configuration. The CType throws InvalidCastException when
    ''' the configured provider does not yield a SqlDatabase, so a wrong entry fails at construction
    ''' rather than on the first query.
    ''' </summary>
    Public Sub New()
        DB = CType(DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString"), SqlDatabase)
    End Sub

    ''' <summary>
    ''' Lets the caller choose the connection-string entry. The lookup and the SqlDatabase cast work
    ''' as in the parameterless constructor, so an entry for another provider fails here.
    ''' </summary>
    Public Sub New(ByVal ConnectionStringKey As String)
        DB = CType(DatabaseFactory.CreateDatabase(ConnectionStringKey), SqlDatabase)
    End Sub

#Region "Singleton Pattern"

    Public Shared Function Instance() As ProviderManager
        Return Nothing

    End Function

#End Region

    ''' <summary>
    ''' Holds the command of the most recent call that goes through the CMD property. Methods that
    ''' use it replace it at the start and dispose it in their Finally; methods that declare a local
    ''' cmd leave it alone.
    ''' </summary>
    Private _cmd As System.Data.Common.DbCommand

    ''' <summary>
    ''' Set once by a constructor and reused by every call. Each ExecuteNonQuery, ExecuteDataSet or
    ''' ExecuteScalar opens and closes its own connection. ExecuteXmlReader in GetOrgStructure is
    ''' the exception and keeps its connection open.
    ''' </summary>
    Private _db As SqlDatabase
#Region "Private properties (for internal purpose)"

    Private Property DB() As SqlDatabase
        Get
            Return _db
        End Get
        Set(ByVal value As SqlDatabase)
            _db = value
        End Set
    End Property

    Private Property CMD() As System.Data.Common.DbCommand
        Get
            Return _cmd
        End Get
        Set(ByVal value As System.Data.Common.DbCommand)
            _cmd = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Reads a single text value through an output parameter instead of a result set. The size
    ''' Integer.MaxValue lets long text come back whole. After ExecuteNonQuery runs the procedure,
    ''' the value is read from the same command. CStr throws InvalidCastException when the output is
    ''' left as DBNull.
    ''' </summary>
    Public Overrides Function GetTemplateHeaderInfo() As String
        Me.CMD = DB.GetStoredProcCommand("dbo.GETTEMPLATEHEADERINFO")
        DB.AddOutParameter(Me.CMD, "@xmlHeaderInfo", DbType.String, Integer.MaxValue)
        DB.ExecuteNonQuery(Me.CMD)
        Return CStr(Me.CMD.Parameters("@xmlHeaderInfo").Value)
    End Function
    ''' <summary>
    ''' Uses the same output-parameter pattern as GetTemplateHeaderInfo, with templateID bound as
    ''' the only input.
    ''' </summary>
    Public Overrides Function GetTemplateContent(ByVal templateID As Integer) As String
        Me.CMD = DB.GetStoredProcCommand("dbo.GETTEMPLATECONTENT")
        DB.AddInParameter(Me.CMD, "@templateID", SqlDbType.Int, templateID)

        DB.AddOutParameter(Me.CMD, "@templateContent", DbType.String, Integer.MaxValue)
        DB.ExecuteNonQuery(Me.CMD)
        Return CStr(Me.CMD.Parameters("@templateContent").Value)
    End Function
    ''' <summary>
    ''' Uses the same output-parameter pattern with no inputs, so the whole result comes back as one
    ''' string.
    ''' </summary>
    Public Overrides Function GetSiteContent() As String
        Me.CMD = DB.GetStoredProcCommand("dbo.GETSITECONTENT")

        DB.AddOutParameter(Me.CMD, "@siteContent", DbType.String, Integer.MaxValue)
        DB.ExecuteNonQuery(Me.CMD)
        Return CStr(Me.CMD.Parameters("@siteContent").Value)
    End Function
    ''' <summary>
    ''' Uses a local command rather than CMD because the XmlReader keeps its connection open until
    ''' the Finally block closes it. Each top-level element the procedure returns is copied whole
    ''' with ReadOuterXml, which also moves the reader past that element. A newline follows each
    ''' element, so two returned elements give two lines of markup.
    ''' </summary>
    Public Overrides Function GetOrgStructure() As String

        Dim cmd As System.Data.Common.DbCommand = Nothing
        Dim xmlContent As New StringBuilder
        Dim xmlR As XmlReader = Nothing
        Try
            cmd = DB.GetStoredProcCommand("CONTENT.GET_ORGANIZATION_STRUCTURE_FIX")

            xmlR = DB.ExecuteXmlReader(cmd)
            While (Not xmlR.EOF)
                If xmlR.IsStartElement Then
                    xmlContent.Append(xmlR.ReadOuterXml)
                    xmlContent.Append(System.Environment.NewLine)
                End If
            End While
            ' An empty read returns Nothing rather than an empty string, so callers have to test
            ' for Nothing.
            If xmlContent.ToString.Length > 0 Then
                Return xmlContent.ToString
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed first, then the connection, and the command is disposed last.
            ' The connection is reached through cmd.Connection because ExecuteXmlReader returns a
            ' reader that still holds it.
            xmlContent = Nothing
            If Not xmlR Is Nothing Then
                xmlR.Close()
            End If
            If Not cmd Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    cmd.Connection.Close()
                End If
                cmd.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Renames the DataSet and its first table so GetXml yields an OWNERLIST root with one
    ''' OWNERDATA element per row. Each column is written as a child element and DBNull columns are
    ''' left out. Tables(0) throws IndexOutOfRangeException when the procedure returns no result
    ''' set.
    ''' </summary>
    Public Overrides Function GetOwnerTypeList() As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_OWNER_TYPE_LIST")
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Produces the same OWNERLIST/OWNERDATA shape as GetOwnerTypeList, filtered by owner type, so
    ''' code that reads one list can read the other.
    ''' </summary>
    Public Overrides Function GetOwnerIDList(ByVal OwnerTypeID As Integer) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_OWNER_BY_OWNERTYPE")
            DB.AddInParameter(Me.CMD, "@OWNERTYPEID", DbType.Int32, OwnerTypeID)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Looks content up by ID and returns the DataSet as XML rooted at CONTENT. A single table is
    ''' named VERSION. With two tables, the second is named IMAGE and a nested relation on VERSIONID
    ''' makes GetXml write each IMAGE row inside the VERSION element with the same VERSIONID. With
    ''' any other count, tables keep their default names Table, Table1 and so on. Adding the
    ''' relation throws if either table lacks VERSIONID or if VERSIONID values repeat in VERSION,
    ''' because the relation adds a unique constraint on the parent column.
    ''' </summary>
    Public Overrides Function GetContentNormalized(ByVal ContentID As Integer) As String
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Try
            cmd = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_NORMALIZED")
            DB.AddInParameter(cmd, "@CONTENTID", DbType.Int32, ContentID)
            Dim ds As DataSet = DB.ExecuteDataSet(cmd)
            ds.DataSetName = "CONTENT"
            If ds.Tables.Count <> 0 Then
                Select Case ds.Tables.Count
                    Case 0
                    Case 1
                        ds.Tables(0).TableName = "VERSION"
                    Case 2
                        ds.Tables(0).TableName = "VERSION"
                        ds.Tables(1).TableName = "IMAGE"
                        Dim relation1 As DataRelation

                        relation1 = ds.Relations.Add("FK_Version_Image", ds.Tables("VERSION").Columns("VERSIONID"), _
                                    ds.Tables("IMAGE").Columns("VERSIONID"))
                        relation1.Nested = True
                    Case Else
                End Select
            End If
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Looks content up by scope (user control, locale, owner, region, area, billing station,
    ''' source code) instead of by ID. Unlike the XML overload, it returns the first row's
    ''' ContentText and passes VersionID and ContentID back through ByRef. Those outputs are set
    ''' only when exactly one table comes back. With two tables the relation is built, but the
    ''' method returns Nothing and leaves both ByRef values as the caller passed them.
    ''' </summary>
    Public Overrides Function GetContentNormalized(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String, ByRef ContentID As Integer, ByRef VersionID As Integer) As String
        Dim ds As DataSet = Nothing
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Dim content As String = Nothing

        Try
            ' Trim and ToUpper make the test ignore case and padding, so " Campaign " selects the
            ' campaign procedure. A Nothing UsercontrolID throws NullReferenceException here. Both
            ' procedures receive the same parameters.
            If UsercontrolID.Trim().ToUpper() = "CAMPAIGN" Then
                cmd = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_NORMALIZED_CAMPAIGN")
            Else
                cmd = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_NORMALIZED")
            End If

            DB.AddInParameter(cmd, "@USERCONTROLID", DbType.String, UsercontrolID)
            DB.AddInParameter(cmd, "@LOCALEID", DbType.Int32, LocaleID)
            DB.AddInParameter(cmd, "@OWNERID", DbType.String, OwnerID)
            DB.AddInParameter(cmd, "@OWNERTYPEID", DbType.Int32, OwnertypeID)

            ' Zero means "not given", and the parameter is left off the command. For example,
            ' REGIONID 0 with AreaID 12 sends @AREAID but no @REGIONID.
            If REGIONID <> 0 Then
                DB.AddInParameter(cmd, "@REGIONID", DbType.Int32, REGIONID)
            End If

            If AreaID <> 0 Then
                DB.AddInParameter(cmd, "@AREAID", DbType.Int32, AreaID)
            End If

            If BILLINGSTATIONID <> 0 Then
                DB.AddInParameter(cmd, "@BILLINGSTATIONID", DbType.Int32, BILLINGSTATIONID)
            End If

            ' VB compares a string with Nothing as if it were "", so both Nothing and "" skip the
            ' parameter; a code such as "X" is sent.
            If SOURCEFTACODE <> Nothing Then
                DB.AddInParameter(cmd, "@SOURCEFTACODE", DbType.String, SOURCEFTACODE)
            End If

            ds = DB.ExecuteDataSet(cmd)
            ds.DataSetName = "CONTENT"
            If ds.Tables.Count <> 0 Then
                Select Case ds.Tables.Count
                    Case 0
                    Case 1
                        ds.Tables(0).TableName = "VERSION"
                        ' Reads only the first row and ignores any others. An empty VERSION table
                        ' makes Rows(0) throw. A DBNull in any of the three columns makes CInt or
                        ' CStr throw InvalidCastException.
                        VersionID = CInt(ds.Tables(0).Rows(0).Item("VersionID"))
                        ContentID = CInt(ds.Tables(0).Rows(0).Item("ContentID"))
                        content = CStr(ds.Tables(0).Rows(0).Item("ContentText"))
                    Case 2
                        ds.Tables(0).TableName = "VERSION"
                        ds.Tables(1).TableName = "IMAGE"
                        Dim relation1 As DataRelation

                        relation1 = ds.Relations.Add("FK_Version_Image", ds.Tables("VERSION").Columns("VERSIONID"), _
                                    ds.Tables("IMAGE").Columns("VERSIONID"))
                        relation1.Nested = True
                    Case Else
                End Select
            End If
            Return content
        Catch ex As Exception
            Throw ex
        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Sends contentparams to the procedure as one string. Returns the first result table, or
    ''' Nothing when the procedure returns no result set.
    ''' </summary>
    Public Overrides Function GetMultipleContent(ByVal contentparams As String) As System.Data.DataTable
        Dim ds As DataSet = Nothing
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Dim content As String = Nothing
        Try
            cmd = DB.GetStoredProcCommand("CONTENT.GetMultipleContent")

            DB.AddInParameter(cmd, "@ContentParams", DbType.String, contentparams)

            ds = DB.ExecuteDataSet(cmd)
            ds.DataSetName = "CONTENT"
            If ds.Tables.Count <> 0 Then
                Return ds.Tables(0)
            End If
            Return Nothing
        Catch ex As Exception
            Throw ex
        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Unlike the scope lookups, all five filters are always sent, zeros included. Returns the
    ''' first result table, or Nothing when there is none.
    ''' </summary>
    Public Overrides Function GetContentByTemplateID(ByVal TemplateID As Integer, ByVal RegionID As Integer, ByVal KMAID As Integer, ByVal BillingCode As Integer, ByVal FTA As String) As System.Data.DataTable
        Dim ds As DataSet = Nothing
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Dim content As String = Nothing
        Try
            cmd = DB.GetStoredProcCommand("CONTENT.GetContentByTemplateID")

            DB.AddInParameter(cmd, "@TemplateID", DbType.Int32, TemplateID)
            DB.AddInParameter(cmd, "@REGIONID", DbType.Int32, RegionID)
            DB.AddInParameter(cmd, "@KMAID", DbType.Int32, KMAID)
            DB.AddInParameter(cmd, "@BillingCode", DbType.Int32, BillingCode)
            DB.AddInParameter(cmd, "@FTA", DbType.String, FTA)
            ds = DB.ExecuteDataSet(cmd)

            If ds.Tables.Count <> 0 Then
                Return ds.Tables(0)
            End If
            Return Nothing

        Catch ex As Exception
            Throw ex
        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Returns every image row as XML rooted at CONTENT, one IMAGE element per row.
    ''' GetImageDataRecordByImageName and GetImagesByKeyword use the same element names.
    ''' </summary>
    Public Overrides Function GetAllImageIDList() As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_ALL_IMAGEID_LIST")
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "IMAGE"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    Public Overrides Function GetBinaryFiles(ByVal BinaryFileType As String) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspGETBINARYFILESBYBINARYFILETYPE")
            If (BinaryFileType IsNot Nothing) AndAlso (BinaryFileType.Length > 0) Then
                DB.AddInParameter(Me.CMD, "@BINARYFILETYPE", DbType.String, BinaryFileType)
            End If


            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "BINARYFILE"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If

        End Try
    End Function
    ''' <summary>
    ''' Looks up by image name and returns the matching rows as IMAGE elements under CONTENT, the
    ''' same shape as GetAllImageIDList.
    ''' </summary>
    Public Overrides Function GetImageDataRecordByImageName(ByVal ImageName As String) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_IMAGEDATA_RECORD_BY_IMAGEName")
            DB.AddInParameter(Me.CMD, "@ImageName", DbType.String, ImageName)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "IMAGE"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Sends name and extension unchanged. AddBinaryFile and the ID-based UpdateBinaryFile
    ''' lower-case the extension before storing it, but this lookup does not, so "PDF" is sent as
    ''' "PDF". The result shape matches GetBinaryFiles.
    ''' </summary>
    Public Overrides Function GetBinaryFileByBinaryFileName(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspGETBINARYFILEBYBINARYFILENAME")
            DB.AddInParameter(Me.CMD, "@BinaryFileName", DbType.String, BinaryFileName)
            DB.AddInParameter(Me.CMD, "@BinaryFileExtension", DbType.String, BinaryFileExtension)

            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "BINARYFILE"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the same IMAGE-under-CONTENT shape as GetAllImageIDList, filtered by keyword.
    ''' </summary>
    Public Overrides Function GetImagesByKeyword(ByVal Keyword As String) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_IMAGES_BY_KEYWORD")
            DB.AddInParameter(Me.CMD, "@KeyWord", DbType.String, Keyword)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "IMAGE"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Writes each version of the content as a VERSION element under CONTENT.
    ''' </summary>
    Public Overrides Function GetContentVersionsByContentID(ByVal ContentID As Integer) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_VERSIONS_BY_CONTENTID")
            DB.AddInParameter(Me.CMD, "@ContentID", DbType.Int32, ContentID)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "VERSION"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Uses its own element names, VERSIONIDLIST and VERSIONIDRECORD, so its XML does not share
    ''' element names with GetContentVersionsByContentID even though both are keyed by content ID.
    ''' </summary>
    Public Overrides Function GetContentVersionIDList(ByVal ContentID As Integer) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_VERSIONID_LIST")
            DB.AddInParameter(Me.CMD, "@ContentID", DbType.Int32, ContentID)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "VERSIONIDLIST"
            ds.Tables(0).TableName = "VERSIONIDRECORD"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Handles one or two tables like GetContentNormalized, but the child table is SCHEDULE, nested
    ''' under the VERSION row whose VERSIONID it carries. GetXml does not write relation names, so
    ''' the XML shape depends only on the table names and the nesting.
    ''' </summary>
    Public Overrides Function GetScheduleRecordsByVersionID(ByVal VersionID As Integer) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_SCHEDULE_RECORDS_BY_VERSIONID")
            DB.AddInParameter(Me.CMD, "@versionID", DbType.Int32, VersionID)

            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)

            ds.DataSetName = "CONTENT"
            If ds.Tables.Count <> 0 Then
                Select Case ds.Tables.Count
                    Case 0
                    Case 1
                        ds.Tables(0).TableName = "VERSION"
                    Case 2
                        ds.Tables(0).TableName = "VERSION"
                        ds.Tables(1).TableName = "SCHEDULE"
                        Dim relation1 As DataRelation

                        relation1 = ds.Relations.Add("FK_Version_SCHEUDLE", ds.Tables("VERSION").Columns("VERSIONID"), _
                                    ds.Tables("SCHEDULE").Columns("VERSIONID"))
                        relation1.Nested = True
                    Case Else
                End Select
            End If
            Return ds.GetXml


        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Needs at least one result table, which is always named VERSION. Only when exactly two tables
    ''' come back is the second named IMAGE and nested by VERSIONID. With any other count, only the
    ''' first table is renamed.
    ''' </summary>
    Public Overrides Function GetContentVersionRecord(ByVal VersionID As Integer) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_VERSION_RECORD")
            DB.AddInParameter(Me.CMD, "@VersionID", DbType.Int32, VersionID)

            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)

            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "VERSION"
            If ds.Tables.Count = 2 Then
                ds.Tables(1).TableName = "IMAGE"
                ds.Relations.Add("FK_Version_Image", ds.Tables("VERSION").Columns("VERSIONID"), ds.Tables("IMAGE").Columns("VERSIONID")).Nested = True
            End If
            Return ds.GetXml


        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns the first column of the first row. CInt turns a Nothing scalar, as when no row comes
    ''' back, into 0, while a DBNull value throws InvalidCastException. The inner Try only rethrows;
    ''' the outer Finally disposes the local command.
    ''' </summary>
    Public Overrides Function GetBillingStationID(ByVal BillingSystem As String) As Integer
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Try
            Try
                cmd = DB.GetStoredProcCommand("CONTENT.GET_BILLING_STATION_ID")
                With DB

                    .AddInParameter(cmd, "@BillingCode", DbType.String, BillingSystem)
                End With
                Return CInt(DB.ExecuteScalar(cmd))

            Catch ex As Exception
                Throw ex
            End Try
        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Picks the campaign or standard admin procedure with the same trimmed, case-insensitive test
    ''' as GetContentNormalized. It sends the same optional scope parameters under the same names
    ''' and skips zero values in the same way.
    ''' </summary>
    Public Overrides Function GetContentID(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String) As Integer
        Try
            If UsercontrolID.Trim().ToUpper() = "CAMPAIGN" Then
                Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_ID_ADMIN_CAMPAIGN")
            Else
                Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_CONTENT_ID_ADMIN")
            End If
            DB.AddInParameter(Me.CMD, "@USERCONTROLID", DbType.String, UsercontrolID)
            DB.AddInParameter(Me.CMD, "@LOCALEID", DbType.Int32, LocaleID)
            DB.AddInParameter(Me.CMD, "@OWNERID", DbType.String, OwnerID)
            DB.AddInParameter(Me.CMD, "@OWNERTYPEID", DbType.Int32, OwnertypeID)

            If REGIONID <> 0 Then
                DB.AddInParameter(Me.CMD, "@REGIONID", DbType.Int32, REGIONID)
            End If

            If AreaID <> 0 Then
                DB.AddInParameter(Me.CMD, "@AREAID", DbType.Int32, AreaID)
            End If

            If BILLINGSTATIONID <> 0 Then
                DB.AddInParameter(Me.CMD, "@BILLINGSTATIONID", DbType.Int32, BILLINGSTATIONID)
            End If

            If SOURCEFTACODE <> Nothing Then
                DB.AddInParameter(Me.CMD, "@SOURCEFTACODE", DbType.String, SOURCEFTACODE)
            End If

            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            Dim ContentID As Integer

            If ds.Tables(0) IsNot Nothing Then
                ' The content ID is the first column of the first row; any later rows are ignored.
                ContentID = CInt(ds.Tables(0).Rows(0).Item(0))
            Else
                ContentID = 0
            End If

            Return ContentID

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs a parameterless status procedure after each schedule change in AddSchedule,
    ''' UpdateSchedule and DeleteSchedule. It also assigns CMD, so after it returns, CMD refers to
    ''' this already disposed command rather than the caller's command.
    ''' </summary>
    Private Sub SynchronizeContentStatus()
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.UPDATE_CONTENT_STATUS")
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Creates a version for an existing content ID. All five values are sent unconditionally, and
    ''' nothing from the procedure is read back.
    ''' </summary>
    Public Overrides Sub AddVersion(ByVal ContentID As Integer, ByVal CreateByUserID As Integer, ByVal CreateDate As Date, ByVal ContentText As String, ByVal ContentName As String)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CONTENT_VERSION")
            With DB
                .AddInParameter(Me.CMD, "@CONTENTID", DbType.Int32, ContentID)
                .AddInParameter(Me.CMD, "@CONTENT_VERSION_CREATEBY_USERID", DbType.Int32, CreateByUserID)
                .AddInParameter(Me.CMD, "@CONTENT_VERSION_CREATEDATE", DbType.DateTime, CreateDate)
                .AddInParameter(Me.CMD, "@CONTENTTEXT", DbType.String, ContentText)
                .AddInParameter(Me.CMD, "@CONTENTName", DbType.String, ContentName)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the image bytes and thumbnail bytes as binary parameters alongside the metadata.
    ''' Nothing is read back, so a caller that needs the new image's row has to look it up
    ''' afterwards, for example with GetImageDataRecordByImageName.
    ''' </summary>
    Public Overrides Sub AddImage(ByVal ImageCreatedBy As Integer, ByVal ImageCreateDate As Date, ByVal ImageData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal ImageName As String)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_IMAGE")
            With DB
                .AddInParameter(Me.CMD, "@IMAGE_CREATEBY_USERID", DbType.Int32, ImageCreatedBy)
                .AddInParameter(Me.CMD, "@IMAGE_CREATEDATE", DbType.DateTime, ImageCreateDate)
                .AddInParameter(Me.CMD, "@ImageData", DbType.Binary, ImageData)
                .AddInParameter(Me.CMD, "@Thumbnail", DbType.Binary, Thumbnail)
                .AddInParameter(Me.CMD, "@Caption", DbType.String, Caption)
                .AddInParameter(Me.CMD, "@ImageName", DbType.String, ImageName)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lower-cases BinaryFileExtension before sending it, so "PDF" is stored as "pdf". A Nothing
    ''' extension throws NullReferenceException before the procedure runs.
    ''' </summary>
    Public Overrides Sub AddBinaryFile(ByVal CreatedBy As Integer, ByVal CreateDate As Date, ByVal BinaryFileData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal BinaryFileName As String, ByVal BinaryFileExtension As String, ByVal BinaryFileType As String)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspCREATEBINARYFILE")
            With DB
                .AddInParameter(Me.CMD, "@CREATEBYUSERID", DbType.Int32, CreatedBy)
                .AddInParameter(Me.CMD, "@CREATEDATE", DbType.DateTime, CreateDate)
                .AddInParameter(Me.CMD, "@BinaryFileData", DbType.Binary, BinaryFileData)
                .AddInParameter(Me.CMD, "@Thumbnail", DbType.Binary, Thumbnail)
                .AddInParameter(Me.CMD, "@Caption", DbType.String, Caption)
                .AddInParameter(Me.CMD, "@BinaryFileName", DbType.String, BinaryFileName)
                .AddInParameter(Me.CMD, "@BinaryFileExtension", DbType.String, BinaryFileExtension.ToLower())
                .AddInParameter(Me.CMD, "@BinaryFileType", DbType.String, BinaryFileType)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Links an existing image to a version. DeleteImageFromContent sends the same two IDs to
    ''' remove the link.
    ''' </summary>
    Public Overrides Sub AddImageToContent(ByVal ImageID As Integer, ByVal VersionID As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CONTENT_VERSION_IMAGE")
            With DB
                .AddInParameter(Me.CMD, "@VersionID", DbType.Int32, VersionID)
                .AddInParameter(Me.CMD, "@ImageID", DbType.Int32, ImageID)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Creates a schedule for a version, then refreshes content status. The refresh runs only after
    ''' the insert succeeds; if the insert throws, the Catch rethrows and no refresh happens.
    ''' </summary>
    Public Overrides Sub AddSchedule(ByVal VersionID As Integer, ByVal StartDate As Date, ByVal EndDate As Date, ByVal CreatedBy As Integer, ByVal CreateDate As Date)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CONTENT_SCHEDULE")
            With DB
                .AddInParameter(Me.CMD, "@VersionID", DbType.Int32, VersionID)
                .AddInParameter(Me.CMD, "@CONTENT_SCHEDULE_STARTDATE", DbType.DateTime, StartDate)
                ' Sends the end date only when it is later than today's date. A past date, today,
                ' or Date's default value reaches the procedure without @CONTENT_SCHEDULE_ENDDATE.
                If EndDate > Date.Today Then
                    .AddInParameter(Me.CMD, "@CONTENT_SCHEDULE_ENDDATE", DbType.DateTime, EndDate)
                End If
                .AddInParameter(Me.CMD, "@CONTENT_SCHEDULE_CREATEBY_USERID", DbType.Int32, CreatedBy)
                .AddInParameter(Me.CMD, "@CONTENT_SCHEDULE_CREATEDATE", DbType.DateTime, CreateDate)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            SynchronizeContentStatus()
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not CMD Is Nothing Then
                CMD.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Creates a content row and its first version in a single procedure call. The campaign variant
    ''' is chosen by the same trimmed, case-insensitive test as in the lookups. The first cell of
    ''' the first result row is returned, converted with CStr.
    ''' </summary>
    Public Overrides Function AddContentAndContentVersion(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String, ByVal CONTENTID As Integer, ByVal CONTENT_VERSION_CREATEBY_USERID As Integer, ByVal ContentText As String, ByVal CONTENT_NAME As String, ByVal CONTENT_VERSION_CREATEDATE As Date) As String
        Try


            If UsercontrolID.Trim().ToUpper() = "CAMPAIGN" Then
                Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CONTENT_AND_CONTENT_VERSION_CAMPAIGN")
            Else
                Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CONTENT_AND_CONTENT_VERSION")
            End If
            With DB
                .AddInParameter(Me.CMD, "@USERCONTROLID", DbType.String, UsercontrolID)

                .AddInParameter(Me.CMD, "@LOCALEID", DbType.Int32, LocaleID)
                .AddInParameter(Me.CMD, "@OWNERID", DbType.String, OwnerID)
                .AddInParameter(Me.CMD, "@OWNERTYPEID", DbType.Int32, OwnertypeID)

                ' These write procedures take underscore names (@REGION_ID, @AREA_ID,
                ' @BILLING_STATION_ID, @SOURCE_FTA_CODE), while the lookups use names like
                ' @REGIONID, so renaming a parameter means matching the procedure that receives
                ' it. Zero and empty values are left off, as in the lookups.
                If REGIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@REGION_ID", DbType.Int32, REGIONID)
                End If

                If AreaID <> 0 Then
                    .AddInParameter(Me.CMD, "@AREA_ID", DbType.Int32, AreaID)
                End If

                If BILLINGSTATIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@BILLING_STATION_ID", DbType.Int32, BILLINGSTATIONID)
                End If

                If SOURCEFTACODE <> Nothing Then
                    .AddInParameter(Me.CMD, "@SOURCE_FTA_CODE", DbType.String, SOURCEFTACODE)
                End If

                .AddInParameter(Me.CMD, "@CONTENT_VERSION_CREATEBY_USERID", DbType.Int32, CONTENT_VERSION_CREATEBY_USERID)
                .AddInParameter(Me.CMD, "@CONTENTTEXT", DbType.String, ContentText)
                .AddInParameter(Me.CMD, "@CONTENTNAME", DbType.String, CONTENT_NAME)
                .AddInParameter(Me.CMD, "@CONTENT_VERSION_CREATEDATE", DbType.DateTime, CONTENT_VERSION_CREATEDATE)
            End With
            Return CStr(DB.ExecuteScalar(Me.CMD))
        Catch ex As Exception
            Throw ex
        Finally
            If Not CMD Is Nothing Then
                CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Creates a content row from the same scope values as AddContentAndContentVersion plus an
    ''' explicit contentID, without creating a version. Nothing is returned.
    ''' </summary>
    Public Overrides Sub AddContent(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String, ByVal contentID As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CONTENT")
            With DB
                .AddInParameter(Me.CMD, "@USERCONTROLID", DbType.String, UsercontrolID)

                .AddInParameter(Me.CMD, "@LOCALEID", DbType.Int32, LocaleID)
                .AddInParameter(Me.CMD, "@OWNERID", DbType.String, OwnerID)
                .AddInParameter(Me.CMD, "@OWNERTYPEID", DbType.Int32, OwnertypeID)

                If REGIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@REGION_ID", DbType.Int32, REGIONID)
                End If

                If AreaID <> 0 Then
                    .AddInParameter(Me.CMD, "@AREA_ID", DbType.Int32, AreaID)
                End If

                If BILLINGSTATIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@BILLING_STATION_ID", DbType.Int32, BILLINGSTATIONID)
                End If

                If SOURCEFTACODE <> Nothing Then
                    .AddInParameter(Me.CMD, "@SOURCE_FTA_CODE", DbType.String, SOURCEFTACODE)
                End If

                .AddInParameter(Me.CMD, "@CONTENTID", DbType.Int32, contentID)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves a cart as a tree of rows. CREATE_VISITOR runs first, and the first cell of its result
    ''' is the visitor row ID. Every later insert returns its own row ID the same way, and that ID
    ''' becomes the parent key for the level below. Top-level service plans hang off the visitor;
    ''' any other offer is saved as a bundle whose sub-items are service plans. Customizations sit
    ''' under plans and choices under customizations. No transaction wraps these calls, so a failure
    ''' part-way leaves the earlier rows saved.
    ''' </summary>
    Public Overrides Function PersistCart(ByVal obj As IProviderParameters) As Integer
        Dim visitorID As Integer = 0
        Dim BundleID As Integer = 0
        Dim customizationID As Integer = 0
        Dim choiceID As Integer = 0
        Dim serviceplanID As Integer = 0

        Try
            ' CType throws InvalidCastException unless obj is a PersistCartRequest.
            Dim lPersist As Library.EntityContent.PersistCartRequest = CType(obj, Library.EntityContent.PersistCartRequest)
            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_VISITOR")

            ' OrderID is sent only when IsNumeric accepts it. Each address part is sent only when
            ' it is not Nothing, and reading those parts requires aAddress itself to be set.
            If IsNumeric(lPersist.OrderID) = True Then
                DB.AddInParameter(Me.CMD, "@ORDER_ID", DbType.Int32, lPersist.OrderID)
            End If

            If lPersist.GUID IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@GUID", DbType.String, lPersist.GUID)
            End If

            If lPersist.aAddress.Street1 IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@ADDRESS1", DbType.String, lPersist.aAddress.Street1)
            End If
            If lPersist.aAddress.Street2 IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@ADDRESS2", DbType.String, lPersist.aAddress.Street2)
            End If
            If lPersist.aAddress.City IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@CITY", DbType.String, lPersist.aAddress.City)
            End If
            If lPersist.aAddress.State IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@STATE", DbType.String, lPersist.aAddress.State)
            End If
            If lPersist.aAddress.Zip IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@ZIP", DbType.String, lPersist.aAddress.Zip)
            End If
            If lPersist.aAddress.Zip4 IsNot Nothing Then
                DB.AddInParameter(Me.CMD, "@ZIP4", DbType.String, lPersist.aAddress.Zip4)
            End If


            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)


            ' Every later insert for this cart passes this visitor row ID as @VISITOR_TABLE_ID.
            visitorID = CInt(ds.Tables(0).Rows(0).Item(0))

            For Each b As Library.Items In lPersist.sShoppingCart.Offers.Values

                ' Only GwyItemType.ServicePlan takes this branch; every other item type, not only
                ' bundles, goes to the bundle branch.
                If b.Type = Library.Enumerations.GwyItemType.ServicePlan Then
                    Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_SERVICEPLAN")

                    DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)
                    DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, b.ID)
                    DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, b.Description)
                    ds = DB.ExecuteDataSet(Me.CMD)

                    serviceplanID = CInt(ds.Tables(0).Rows(0).Item(0))


                    'add in customizations
                    If b.SubItems IsNot Nothing Then

                        For Each c As Library.Items In b.SubItems.Values
                            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CUSTOMIZATION")

                            DB.AddInParameter(Me.CMD, "@SP_TABLE_ID", DbType.Int32, serviceplanID)
                            DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, c.ID)
                            DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, c.Description)
                            DB.AddInParameter(Me.CMD, "@NUMBER", DbType.Int32, c.Number)
                            ' A Nothing Text is sent as "". IIf evaluates both arguments, which
                            ' does no harm here because neither has side effects.
                            DB.AddInParameter(Me.CMD, "@TEXT", DbType.String, IIf(c.Text Is Nothing, "", c.Text))
                            DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)

                            ds = DB.ExecuteDataSet(Me.CMD)

                            ' This new customization row ID becomes @CUST_TABLE_ID for each of its
                            ' choices.
                            customizationID = CInt(ds.Tables(0).Rows(0).Item(0))

                            'insert choices
                            If c.SubItems IsNot Nothing Then
                                For Each ch As Library.Items In c.SubItems.Values
                                    Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CHOICE")
                                    DB.AddInParameter(Me.CMD, "@CUST_TABLE_ID", DbType.Int32, customizationID)
                                    DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, ch.ID)
                                    DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, ch.Description)
                                    DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)
                                    ds = DB.ExecuteDataSet(Me.CMD)
                                    choiceID = CInt(ds.Tables(0).Rows(0).Item(0))
                                Next
                            End If
                        Next
                    End If

                Else
                    ' Bundles are linked only to the visitor. Their plans send both
                    ' @VISITOR_TABLE_ID and @BUNDLE_TABLE_ID, while top-level plans send no bundle
                    ' ID.
                    Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_BUNDLE")
                    DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, b.ID)
                    DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, b.Description)
                    DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)

                    ds = DB.ExecuteDataSet(Me.CMD)

                    BundleID = CInt(ds.Tables(0).Rows(0).Item(0))

                    'add in serviceplans
                    If b.SubItems IsNot Nothing Then
                        For Each d As Library.Items In b.SubItems.Values
                            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_SERVICEPLAN")
                            DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)
                            DB.AddInParameter(Me.CMD, "@BUNDLE_TABLE_ID", DbType.Int32, BundleID)
                            DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, d.ID)
                            DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, d.Description)

                            ds = DB.ExecuteDataSet(Me.CMD)

                            serviceplanID = CInt(ds.Tables(0).Rows(0).Item(0))
                            ' From here the plan's customizations and choices are saved the same
                            ' way as in the top-level plan branch, keyed by this plan's new row
                            ' ID.
                            If d.SubItems IsNot Nothing Then
                                For Each e As Library.Items In d.SubItems.Values
                                    Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CUSTOMIZATION")

                                    DB.AddInParameter(Me.CMD, "@SP_TABLE_ID", DbType.Int32, serviceplanID)
                                    DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, e.ID)
                                    DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, e.Description)
                                    DB.AddInParameter(Me.CMD, "@NUMBER", DbType.Int32, e.Number)
                                    DB.AddInParameter(Me.CMD, "@TEXT", DbType.String, IIf(e.Text Is Nothing, "", e.Text))
                                    DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)
                                    ds = DB.ExecuteDataSet(Me.CMD)

                                    customizationID = CInt(ds.Tables(0).Rows(0).Item(0))


                                    If e.SubItems IsNot Nothing Then
                                        For Each f As Library.Items In e.SubItems.Values
                                            Me.CMD = DB.GetStoredProcCommand("CONTENT.CREATE_CHOICE")
                                            DB.AddInParameter(Me.CMD, "@CUST_TABLE_ID", DbType.Int32, customizationID)
                                            DB.AddInParameter(Me.CMD, "@ID", DbType.Int32, f.ID)
                                            DB.AddInParameter(Me.CMD, "@DESCRIPTION", DbType.String, f.Description)
                                            DB.AddInParameter(Me.CMD, "@VISITOR_TABLE_ID", DbType.Int32, visitorID)
                                            ds = DB.ExecuteDataSet(Me.CMD)
                                            choiceID = CInt(ds.Tables(0).Rows(0).Item(0))
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            Next
            ' Example: one bundle holding two plans, each with one customization that has one
            ' choice, takes eight procedure runs in all (1 visitor, 1 bundle, 2 plans, 2
            ' customizations, 2 choices).
            Return visitorID
        Catch ex As Exception
            Throw ex
        Finally
            If Not CMD Is Nothing Then
                CMD.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds a cart from five result sets and returns it as a GetCartReponse, or Nothing when no
    ''' visitor row comes back. The rows are joined in memory. Choices join customizations by
    ''' CUSTOMIZATION_TABLE_ID, customizations join plans by SP_TABLE_ID, and plans join bundles by
    ''' BUNDLE_TABLE_ID. At the upper two levels, GetTableID finds each child row again by its item
    ''' ID.
    ''' </summary>
    Public Overrides Function GetCart(ByVal GUID As String) As Library.IProviderResults
        Try

            Dim results As New Library.EntityContent.GetCartReponse
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_CART")

            ' A blank GUID is left off, so the procedure runs without it. A Nothing GUID throws
            ' NullReferenceException on Trim.
            If GUID.Trim <> "" Then
                DB.AddInParameter(Me.CMD, "@GUID", DbType.String, GUID)
            End If
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ' Tables are renamed by position, so the procedure must return visitor, bundles,
            ' service plans, customizations and choices in that order. Fewer than five result sets
            ' throw IndexOutOfRangeException.
            ds.DataSetName = "SHOPPINGCART"
            ds.Tables(0).TableName = "VISITOR"
            ds.Tables(1).TableName = "BUNDLES"
            ds.Tables(2).TableName = "SERVICEPLANS"
            ds.Tables(3).TableName = "CUSTOMIZATIONS"
            ds.Tables(4).TableName = "CHOICES"

            If ds.Tables("VISITOR").Rows.Count > 0 Then

                Dim g As DataRow

                ' Each visitor row overwrites the same fields, so when there are several rows the
                ' last one wins. CInt on Order_ID throws if the value is DBNull, while the address
                ' columns turn DBNull into "" through ToString.
                For Each g In ds.Tables("VISITOR").Rows
                    results.VisitorID = CInt(g("VISITOR_ID"))
                    results.GUID = g("GUID").ToString()
                    results.OrderID = CInt(g("Order_ID"))
                    Dim address As Library.Address = New Library.Address
                    address.City = g("City").ToString()
                    address.State = g("State").ToString()
                    address.Street1 = g("ADDRESS1").ToString()
                    address.Street2 = g("ADDRESS2").ToString()
                    address.Zip = g("ZIP").ToString()
                    address.Zip4 = g("ZIP4").ToString()
                    results.aAddress = address

                Next

                'get customizations and choices
                Dim CustomizationChoices As New System.Collections.Generic.Dictionary(Of String, Library.Items)
                Dim PlanCustomizations As New System.Collections.Generic.Dictionary(Of String, Library.Items)
                Dim BundlePlans As New System.Collections.Generic.Dictionary(Of String, Library.Items)

                ' These hold every item built at each level, keyed by item ID. The next level up
                ' reads from them to pick its children.
                Dim AllCustomizations As New System.Collections.Generic.Dictionary(Of String, Library.Items)
                Dim AllServicePlans As New System.Collections.Generic.Dictionary(Of String, Library.Items)
                Dim AllBundles As New System.Collections.Generic.Dictionary(Of String, Library.Items)

                Dim k As DataRow
                ' AllCustomizations is keyed by customization ID and holds Customization items
                ' whose sub-items are choices. CustomizationChoices holds only the choices
                ' of the current customization and is recreated on each pass, so no two items
                ' share one. Dictionary.Add throws ArgumentException on a repeated ID at
                ' either level.
                For Each k In ds.Tables("CUSTOMIZATIONS").Rows
                    CustomizationChoices = New System.Collections.Generic.Dictionary(Of String, Library.Items)
                    For Each l As DataRow In ds.Tables("CHOICES").Rows
                        If l("CUSTOMIZATION_TABLE_ID") = k("CUSTOMIZATION_TABLE_ID") Then
                            CustomizationChoices.Add(l("ID"), New Library.Items(l("ID"), l("DESCRIPTION"), Library.Enumerations.GwyItemType.Choice, 0, Nothing, Nothing, "GWY"))
                        End If
                    Next
                    AllCustomizations.Add(k("ID"), New Library.Items(k("ID"), k("DESCRIPTION"), Library.Enumerations.GwyItemType.Customization, 0, Nothing, CustomizationChoices, "GWY"))
                Next
                Dim h As DataRow
                ' Attaches customizations to service plans through SP_TABLE_ID. The
                ' customization row is found by its item ID, not its table key. If one
                ' customization ID appears under two plans, both resolve to the first row's
                ' SP_TABLE_ID. AllServicePlans collects every service plan, keyed by plan ID.
                For Each h In ds.Tables("SERVICEPLANS").Rows
                    PlanCustomizations = New System.Collections.Generic.Dictionary(Of String, Library.Items)
                    Dim tID As Integer
                    For Each f As Library.Items In AllCustomizations.Values
                        tID = GetTableID(ds.Tables("CUSTOMIZATIONS"), f.ID, "SP_TABLE_ID")
                        ' A customization whose SP_TABLE_ID is not numeric reads as 0 and joins
                        ' only a plan whose TABLE_ID is 0.
                        If tID = h("TABLE_ID") Then
                            PlanCustomizations.Add(f.ID, New Library.Items(f.ID, f.Description, f.Type, 0, Nothing, f.SubItems, "GWY"))
                        End If

                    Next
                    AllServicePlans.Add(h("ID"), New Library.Items(h("ID"), h("DESCRIPTION"), Library.Enumerations.GwyItemType.ServicePlan, 0, Nothing, PlanCustomizations, "GWY"))
                Next

                Dim i As DataRow
                For Each i In ds.Tables("BUNDLES").Rows
                    BundlePlans = New System.Collections.Generic.Dictionary(Of String, Library.Items)
                    Dim tID As Integer

                    For Each j As Library.Items In AllServicePlans.Values
                        tID = GetTableID(ds.Tables("SERVICEPLANS"), j.ID, "BUNDLE_TABLE_ID")
                        ' A plan joins this bundle when its BUNDLE_TABLE_ID equals the bundle
                        ' row's BUNDLE_TABLE_ID. A plan with a non-numeric bundle key reads as 0
                        ' and joins only a bundle whose key is 0.
                        If tID = i("BUNDLE_TABLE_ID") Then
                            BundlePlans.Add(j.ID, New Library.Items(j.ID, j.Description, j.Type, 0, Nothing, j.SubItems, "GWY"))
                        End If
                    Next
                    AllBundles.Add(i("ID"), New Library.Items(i("ID"), i("DESCRIPTION"), Library.Enumerations.GwyItemType.Bundle, 0, Nothing, BundlePlans, "GWY"))
                Next


                ' The cart is built from the first level that has items: bundles, then service
                ' plans, then customizations. When all three are empty, sShoppingCart is left
                ' unset but the response is still returned.
                If AllBundles.Count > 0 Then
                    ' The cart starts empty and is filled in two passes: first the service plans
                    ' outside the bundle being checked, then the bundles themselves.
                    results.sShoppingCart = New Library.ShoppingCart(New System.Collections.Generic.Dictionary(Of String, Library.Items))


                    For Each SubBundle As Library.Items In AllBundles.Values
                        'First we need to look for overlapping serviceplans
                        For Each primaryServicePlan As Library.Items In SubBundle.SubItems.Values

                            ' For each plan inside a bundle, every service plan whose bundle key
                            ' differs from that plan's key is added at the top level, once, as
                            ' checked by DoesNotExist. Example: bundle key 7 holds plan 10, and
                            ' plan 20 has a non-numeric bundle key that reads as 0. While checking
                            ' plan 10 (key 7), plan 20 is added because 0 differs from 7; plan 10
                            ' is not, because 7 equals 7.
                            Dim tID As Integer = GetTableID(ds.Tables("SERVICEPLANS"), primaryServicePlan.ID, "BUNDLE_TABLE_ID")

                            For Each ServicePlan As Library.Items In AllServicePlans.Values

                                Dim tID2 As Integer = GetTableID(ds.Tables("SERVICEPLANS"), ServicePlan.ID, "BUNDLE_TABLE_ID")

                                If tID <> tID2 Then

                                    If DoesNotExist(results.sShoppingCart.Offers, ServicePlan.ID) Then
                                        results.sShoppingCart.Offers.Add(ServicePlan.ID, ServicePlan)
                                    End If
                                End If
                            Next
                        Next
                    Next


                    'Next we need to add the bundles
                    For Each SubBundle As Library.Items In AllBundles.Values
                        ' Each bundle is added under its own ID. Dictionary.Add throws
                        ' ArgumentException when a plan added above already uses that key.
                        results.sShoppingCart.Offers.Add(SubBundle.ID, SubBundle)
                    Next

                    'If we have a bundle in the shopping cart then we can't assume that only serviceplans are in it.
                ElseIf AllServicePlans.Count > 0 Then
                    ' With no bundles, the service-plan dictionary, or failing that the
                    ' customization dictionary, becomes the cart's offers directly.
                    results.sShoppingCart = New Library.ShoppingCart(AllServicePlans)
                ElseIf AllCustomizations.Count > 0 Then
                    results.sShoppingCart = New Library.ShoppingCart(AllCustomizations)
                End If
            Else
                ' With no visitor row, the method returns Nothing rather than an empty response.
                results = Nothing
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If Not CMD Is Nothing Then
                CMD.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Compares lLookUpID with the ID of each stored item, not with the dictionary keys. The loop
    ''' keeps going after a match, and the result is False if any item matched. An empty dictionary
    ''' returns True.
    ''' </summary>
    Private Function DoesNotExist(ByVal lList As Dictionary(Of String, Library.Items), ByVal lLookUpID As Integer) As Boolean
        Try
            Dim r As Boolean = True
            For Each a As Library.Items In lList.Values
                If a.ID = lLookUpID Then
                    r = False
                End If
            Next
            Return r
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns the lColumnName value of the first row whose ID equals lLookUpID, converted to an
    ''' integer, or 0 when that value is not numeric, as with DBNull. When no row matches, the loop
    ''' ends and the function returns Integer's default of 0. A missing row and a non-numeric value
    ''' therefore both read as 0.
    ''' </summary>
    Private Function GetTableID(ByVal lTable As DataTable, ByVal lLookUpID As Integer, ByVal lColumnName As String) As Integer

        Try
            For Each a As DataRow In lTable.Rows
                If lLookUpID = a("ID") Then
                    If IsNumeric(a(lColumnName)) Then
                        Return CInt(a(lColumnName))
                    Else
                        Return 0
                    End If
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
    Private Function BuildParameter(ByVal ds As DataSet, ByVal dr As DataRow) As System.Collections.Generic.Dictionary(Of String, Object)
        Dim params As New System.Collections.Generic.Dictionary(Of String, Object)
        Try

            For Each col As DataColumn In ds.Tables(0).Columns
                params.Add("@" & col.ColumnName & "," & col.DataType.ToString, dr(col.ColumnName))
            Next

            Return params
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Maps a .NET type name, such as the part after the comma in BuildParameter's keys, to a
    ''' DbType; for example, "System.Int32" gives DbType.Int32. When Type.GetType cannot resolve the
    ''' name it returns Nothing, and reading FullName throws NullReferenceException. A resolved type
    ''' outside this list raises the "Data Type not defined" exception.
    ''' </summary>
    Private Function MapType(ByVal InputType As String) As DbType
        Try
            Select Case System.Type.GetType(InputType).FullName
                Case "System.Int32"
                    Return DbType.Int32
                Case "System.Int16"
                    Return DbType.Int16
                Case "System.Int64"
                    Return DbType.Int64
                Case "System.Boolean"
                    Return DbType.Boolean
                Case "System.Byte"
                    Return DbType.Byte
                Case "System.Byte[]"
                    Return DbType.Binary
                Case "System.Double"
                    Return DbType.Double
                Case "System.DateTime"
                    Return DbType.DateTime
                Case "System.Decimal"
                    Return DbType.Decimal
                Case "System.Guid"
                    Return DbType.Guid
                Case "System.String"
                    Return DbType.String
                Case Else
                    Throw New Exception("Data Type not defined")
            End Select
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Sends every image field by ID, including the creation, modification and approval data; none
    ''' of these parameters is optional.
    ''' </summary>
    Public Overrides Sub UpdateImage(ByVal ImageID As Integer, ByVal ImageCreatedBy As Integer, ByVal ImageCreateDate As Date, ByVal ImageData As Byte(), ByVal Thumbnail As Byte(), ByVal Caption As String, ByVal ImageModifiedBy As Integer, ByVal ImageModifyDate As Date, ByVal ImageApprovedBy As Integer, ByVal ImageApprovedDate As Date)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.UPDATE_IMAGE")
            With DB
                .AddInParameter(Me.CMD, "@ImageID", DbType.Int32, ImageID)
                .AddInParameter(Me.CMD, "@IMAGE_CREATEBY_USERID", DbType.Int32, ImageCreatedBy)
                .AddInParameter(Me.CMD, "@IMAGE_CREATEDATE", DbType.DateTime, ImageCreateDate)
                .AddInParameter(Me.CMD, "@IMAGE_ModifyBy_UserID", DbType.Int32, ImageModifiedBy)
                .AddInParameter(Me.CMD, "@IMAGE_ModifyDate", DbType.DateTime, ImageModifyDate)
                .AddInParameter(Me.CMD, "@IMAGE_ApprovedBy_UserID", DbType.Int32, ImageApprovedBy)
                .AddInParameter(Me.CMD, "@IMAGE_ApprovedDate", DbType.DateTime, ImageApprovedDate)
                .AddInParameter(Me.CMD, "@ImageData", DbType.Binary, ImageData)
                .AddInParameter(Me.CMD, "@Thumbnail", DbType.Binary, Thumbnail)
                .AddInParameter(Me.CMD, "@Caption", DbType.String, Caption)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Replaces only the image bytes, matched by name; the thumbnail and metadata are not sent.
    ''' </summary>
    Public Overrides Sub UpdateImage(ByVal ImageName As String, ByVal ImageData As Byte())
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.UPDATE_IMAGE_BY_IMAGENAME")
            With DB
                .AddInParameter(Me.CMD, "@ImageName", DbType.String, ImageName)
                .AddInParameter(Me.CMD, "@ImageData", DbType.Binary, ImageData)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends every field by ID, like the ID-based UpdateImage, and lower-cases the extension as
    ''' AddBinaryFile does. A Nothing extension throws NullReferenceException.
    ''' </summary>
    Public Overrides Sub UpdateBinaryFile(ByVal BinaryFileID As Integer, ByVal CreatedBy As Integer, ByVal CreateDate As Date, ByVal BinaryFileData As Byte(), ByVal Thumbnail() As Byte, ByVal Caption As String, ByVal ModifiedBy As Integer, ByVal ModifyDate As Date, ByVal ApprovedBy As Integer, ByVal ApprovedDate As Date, ByVal BinaryFileExtension As String, ByVal BinaryFileType As String)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspUPDATEBINARYFILE")
            With DB
                .AddInParameter(Me.CMD, "@BinaryFileID", DbType.Int32, BinaryFileID)
                .AddInParameter(Me.CMD, "@CREATEBYUSERID", DbType.Int32, CreatedBy)
                .AddInParameter(Me.CMD, "@CREATEDATE", DbType.DateTime, CreateDate)
                .AddInParameter(Me.CMD, "@ModifyByUserID", DbType.Int32, ModifiedBy)
                .AddInParameter(Me.CMD, "@ModifyDate", DbType.DateTime, ModifyDate)
                .AddInParameter(Me.CMD, "@ApprovedByUserID", DbType.Int32, ApprovedBy)
                .AddInParameter(Me.CMD, "@ApprovedDate", DbType.DateTime, ApprovedDate)
                .AddInParameter(Me.CMD, "@BinaryFileData", DbType.Binary, BinaryFileData)
                .AddInParameter(Me.CMD, "@Thumbnail", DbType.Binary, Thumbnail)
                .AddInParameter(Me.CMD, "@Caption", DbType.String, Caption)
                .AddInParameter(Me.CMD, "@BinaryFileExtension", DbType.String, BinaryFileExtension.ToLower())
                .AddInParameter(Me.CMD, "@BinaryFileType", DbType.String, BinaryFileType)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Replaces only the file bytes, matched by name and extension. The extension is sent unchanged
    ''' here, not lower-cased.
    ''' </summary>
    Public Overrides Sub UpdateBinaryFile(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String, ByVal BinaryFileData As Byte())
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspUPDATEBINARYFILEBYBINARYFILENAME")
            With DB

                .AddInParameter(Me.CMD, "@BinaryFileName", DbType.String, BinaryFileName)
                .AddInParameter(Me.CMD, "@BinaryFileExtension", DbType.String, BinaryFileExtension)
                .AddInParameter(Me.CMD, "@BinaryFileData", DbType.Binary, BinaryFileData)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Replaces both dates by schedule ID, always sending the end date, then refreshes content
    ''' status. Unlike AddSchedule, there is no check of EndDate against today.
    ''' </summary>
    Public Overrides Sub UpdateSchedule(ByVal ScheduleID As Integer, ByVal StartDate As Date, ByVal EndDate As Date)
        Try

            Me.CMD = DB.GetStoredProcCommand("CONTENT.UPDATE_CONTENT_SCHEDULE")
            With DB
                .AddInParameter(Me.CMD, "@ScheduleID", DbType.Int32, ScheduleID)
                .AddInParameter(Me.CMD, "@CONTENT_SCHEDULE_STARTDATE", DbType.DateTime, StartDate)
                .AddInParameter(Me.CMD, "@CONTENT_SCHEDULE_ENDDATE", DbType.DateTime, EndDate)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            SynchronizeContentStatus()
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites one version's text, name and search-display flag in a single call.
    ''' </summary>
    Public Overrides Sub UpdateVersion(ByVal VersionID As Integer, ByVal ContentText As String, ByVal VersionName As String, ByVal SearchResultDisplayable As Boolean)
        Try

            Me.CMD = DB.GetStoredProcCommand("CONTENT.UPDATE_CONTENT_VERSION")

            With DB
                .AddInParameter(Me.CMD, "@VersionID", DbType.Int32, VersionID)
                .AddInParameter(Me.CMD, "@ContentText", DbType.String, ContentText)
                .AddInParameter(Me.CMD, "@VersionName", DbType.String, VersionName)
                .AddInParameter(Me.CMD, "@SearchResultDisplayable", DbType.Boolean, SearchResultDisplayable)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    Public Overrides Sub UpdateContent(ByVal ContentID As Integer, ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As Integer)
        Try

            Me.CMD = DB.GetStoredProcCommand("CONTENT.UPDATE_CONTENT")
            With DB
                .AddInParameter(Me.CMD, "@USERCONTROLID", DbType.String, UsercontrolID)

                .AddInParameter(Me.CMD, "@LOCALEID", DbType.Int32, LocaleID)
                .AddInParameter(Me.CMD, "@OWNERID", DbType.String, OwnerID)
                .AddInParameter(Me.CMD, "@OWNERTYPEID", DbType.Int32, OwnertypeID)

                If REGIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@REGION_ID", DbType.Int32, REGIONID)
                End If

                If AreaID <> 0 Then
                    .AddInParameter(Me.CMD, "@AREA_ID", DbType.Int32, AreaID)
                End If

                If BILLINGSTATIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@BILLING_STATION_ID", DbType.Int32, BILLINGSTATIONID)
                End If

                If SOURCEFTACODE <> 0 Then
                    .AddInParameter(Me.CMD, "@SOURCE_FTA_CODE", DbType.Int32, SOURCEFTACODE)
                End If

                .AddInParameter(Me.CMD, "@CONTENT_NATIONAL", DbType.Int32, OwnertypeID)
                .AddInParameter(Me.CMD, "@CONTENT_DIVISION", DbType.Int32, REGIONID)
                .AddInParameter(Me.CMD, "@CONTENT_KMA", DbType.Int32, AreaID)
                .AddInParameter(Me.CMD, "@CONTENT_BILLINGCODE", DbType.Int32, BILLINGSTATIONID)

                .AddInParameter(Me.CMD, "@CONTENT_FTA", DbType.Int32, SOURCEFTACODE)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return

        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    Public Overrides Sub DeleteImageByImageName(ByVal ImageName As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.DELETE_IMAGE_BY_IMAGE_NAME")
            With DB
                .AddInParameter(Me.CMD, "@ImageName", DbType.Int32, ImageName)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Calls the same delete procedure as the Integer overload, but sends the image name as a
    ''' string.
    ''' </summary>
    Public Overrides Sub DeleteImageByImageName(ByVal ImageName As String, ByVal filler As String)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.DELETE_IMAGE_BY_IMAGE_NAME")
            With DB
                .AddInParameter(Me.CMD, "@ImageName", DbType.String, ImageName)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes one binary file row by ID; nothing is read back.
    ''' </summary>
    Public Overrides Sub DeleteBinaryFile(ByVal BinaryFileID As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspDELETEBINARYFILE")
            With DB
                .AddInParameter(Me.CMD, "@BinaryFileID", DbType.Int32, BinaryFileID)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Matches by name and extension exactly as given, without lower-casing the extension.
    ''' </summary>
    Public Overrides Sub DeleteBinaryFileByBinaryFileName(ByVal BinaryFileName As String, ByVal BinaryFileExtension As String)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.uspDELETEBINARYFILEBYBINARYFILENAME")
            With DB
                .AddInParameter(Me.CMD, "@BinaryFileName", DbType.String, BinaryFileName)
                .AddInParameter(Me.CMD, "@BinaryFileExtension", DbType.String, BinaryFileExtension)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes the version-image link that AddImageToContent creates, using the same two IDs.
    ''' </summary>
    Public Overrides Sub DeleteImageFromContent(ByVal ImageID As Integer, ByVal VersionID As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.DELETE_CONTENT_VERSION_IMAGE")
            With DB
                .AddInParameter(Me.CMD, "@VersionID", DbType.Int32, VersionID)
                .AddInParameter(Me.CMD, "@ImageID", DbType.Int32, ImageID)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Deletes one schedule, then refreshes content status, as AddSchedule and UpdateSchedule do.
    ''' </summary>
    Public Overrides Sub DeleteSchedule(ByVal ScheduleID As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.DELETE_CONTENT_SCHEDULE")
            With DB
                .AddInParameter(Me.CMD, "@ScheduleID", DbType.Int32, ScheduleID)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            SynchronizeContentStatus()
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Identifies the content by its scope values, not by ID. Optional values use the underscore
    ''' names and zero values are skipped, as in AddContent. SOURCEFTACODE is an Integer here and is
    ''' sent as Int32.
    ''' </summary>
    Public Overrides Sub DeleteContent(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal OwnerID As String, ByVal OwnertypeID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As Integer)
        Try

            Me.CMD = DB.GetStoredProcCommand("CONTENT.DELETE_CONTENT_AND_RELATED_RECORDS")
            DB.AddInParameter(Me.CMD, "@USERCONTROLID", DbType.String, UsercontrolID)

            DB.AddInParameter(Me.CMD, "@LOCALEID", DbType.Int32, LocaleID)
            DB.AddInParameter(Me.CMD, "@OWNERID", DbType.String, OwnerID)
            DB.AddInParameter(Me.CMD, "@OWNERTYPEID", DbType.Int32, OwnertypeID)

            If REGIONID <> 0 Then
                DB.AddInParameter(Me.CMD, "@REGION_ID", DbType.Int32, REGIONID)
            End If

            If AreaID <> 0 Then
                DB.AddInParameter(Me.CMD, "@AREA_ID", DbType.Int32, AreaID)
            End If

            If BILLINGSTATIONID <> 0 Then
                DB.AddInParameter(Me.CMD, "@BILLING_STATION_ID", DbType.Int32, BILLINGSTATIONID)
            End If

            If SOURCEFTACODE <> 0 Then
                DB.AddInParameter(Me.CMD, "@SOURCE_FTA_CODE", DbType.Int32, SOURCEFTACODE)
            End If

            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one version by ID in a single procedure call. Which related rows are removed with it
    ''' is decided inside the procedure.
    ''' </summary>
    Public Overrides Sub DeleteVersion(ByVal VersionID As Integer)
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.DELETE_VERSION_AND_RELATED_RECORDS")
            With DB
                .AddInParameter(Me.CMD, "@VersionID", DbType.Int32, VersionID)
            End With
            DB.ExecuteNonQuery(Me.CMD)
            Return
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first column of the first row as text. With no rows, ExecuteScalar gives Nothing
    ''' and CStr passes Nothing on, while a DBNull value throws InvalidCastException.
    ''' </summary>
    Public Overrides Function GetAreaID(ByVal ZipCode As String) As String
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Try
            Try
                cmd = DB.GetStoredProcCommand("CONTENT.GET_AREA_ID_BY_ZIPCODE")
                With DB

                    .AddInParameter(cmd, "@ZIPCODE", DbType.String, ZipCode)
                End With
                Return CStr(DB.ExecuteScalar(cmd))

            Catch ex As Exception
                Throw ex
            End Try
        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns message rows for a user control and locale, narrowed by whichever of region, area,
    ''' billing station and source code are given. Zero values and empty codes are left off as in
    ''' the content lookups, and no owner is sent. Rows are written as VERSION elements under
    ''' CONTENT.
    ''' </summary>
    Public Overrides Function GetRennotorMessage(ByVal UsercontrolID As String, ByVal LocaleID As Integer, ByVal REGIONID As Integer, ByVal AreaID As Integer, ByVal BILLINGSTATIONID As Integer, ByVal SOURCEFTACODE As String) As String
        Try


            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_RENNOTOR_MESSAGES")
            With DB
                .AddInParameter(Me.CMD, "@USERCONTROLID", DbType.String, UsercontrolID)
                .AddInParameter(Me.CMD, "@LOCALEID", DbType.Int32, LocaleID)

                If REGIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@REGIONID", DbType.Int32, REGIONID)
                End If

                If AreaID <> 0 Then
                    .AddInParameter(Me.CMD, "@AREAID", DbType.Int32, AreaID)
                End If

                If BILLINGSTATIONID <> 0 Then
                    .AddInParameter(Me.CMD, "@BILLINGSTATIONID", DbType.Int32, BILLINGSTATIONID)
                End If

                If SOURCEFTACODE <> Nothing Then
                    .AddInParameter(Me.CMD, "@SOURCEFTACODE", DbType.String, SOURCEFTACODE)
                End If
            End With
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "CONTENT"
            ds.Tables(0).TableName = "VERSION"
            Return ds.GetXml

        Catch ex As Exception
            Throw ex

        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Returns the procedure's scalar as a Boolean. CBool turns a Nothing scalar, as when no row
    ''' comes back, into False. A numeric 0 gives False and any other number gives True, while
    ''' DBNull throws InvalidCastException.
    ''' </summary>
    Public Overrides Function SignIn(ByVal Username As String, ByVal Password As String) As Boolean
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Try


            Try
                cmd = DB.GetStoredProcCommand("CONTENT.CHECK_USER")
                With DB
                    .AddInParameter(cmd, "@USERNAME", DbType.String, Username)
                    .AddInParameter(cmd, "@PASSWORD", DbType.String, Password)
                End With
                Return CBool(DB.ExecuteScalar(cmd))

            Catch ex As Exception
                Throw ex
            End Try

        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Uses the same OWNERLIST/OWNERDATA names as the owner lists, so this list and the feature,
    ''' bundle and playbook lists below all produce XML of one shape.
    ''' </summary>
    Public Overrides Function GetServicePlanList() As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_SERVICEPLAN_LIST")
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    Public Overrides Function GetFeatureList() As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_FEATURE_LIST")
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    Public Overrides Function GetBundleList() As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_BUNDLE_LIST")
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' PlayBookID is a string bound as Int32, so it must hold a number for the call to run.
    ''' </summary>
    Public Overrides Function GetEPCIDList(ByVal PlayBookID As String) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_EPC_ID_BY_PLAYBOOK_ID")
            DB.AddInParameter(Me.CMD, "@PLAYBOOKID", DbType.Int32, PlayBookID)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Follows the same call shape as GetEPCIDList against the bundle-to-service-plan procedure,
    ''' with the same requirement that PlayBookID be numeric.
    ''' </summary>
    Public Overrides Function GetServicePlanIDByBundleList(ByVal PlayBookID As String) As String
        Try
            Me.CMD = DB.GetStoredProcCommand("CONTENT.GET_SERVICEPLAN_ID_BY_BUNDLE_ID")
            DB.AddInParameter(Me.CMD, "@PLAYBOOKID", DbType.Int32, PlayBookID)
            Dim ds As DataSet = DB.ExecuteDataSet(Me.CMD)
            ds.DataSetName = "OWNERLIST"
            ds.Tables(0).TableName = "OWNERDATA"
            Return ds.GetXml
        Catch ex As Exception
            Throw ex
        Finally
            If Not Me.CMD Is Nothing Then
                Me.CMD.Dispose()
            End If
        End Try
    End Function
#Region " Scripting Utilities "
#End Region


End Class
