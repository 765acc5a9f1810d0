' Data access for a support knowledge base kept in a SQL database: documents and their folders,
' links between related documents, reader comments, keywords and uploaded binary files, plus a
' firmware eligibility check and an outgoing email helper. The constructor creates one Database
' object, and each data method builds its own stored procedure or SQL text command on it, runs it
' and, for reads, copies the rows into dictionaries. Document and folder text is HTML-encoded on
' the way in and decoded on the way out, so values written here and read back here round-trip
' unchanged. List readers return a Dictionary(Of String, Object) whose keys are row positions and
' whose values are per-row dictionaries of column values. Apart from constructing an instance
' first, no method depends on another having been called.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports DraviVio.CommonEntities.Library.EntitySupport
Imports System.Web
Imports System.Data.Common
Imports System.Web.HttpUtility
Imports DraviVio.CommonEntities.Library
Imports System.Net.Mail
Imports CheckFirmwareUpgradeEligibility

''' <summary>
''' Implements the support provider on top of the data access block. The only state is the Database
''' from the constructor and one shared command slot that AddDocumentComments uses.
''' </summary>
Public Class ProviderManager

    Inherits ISupportProvider

    ''' <summary>
    ''' Backing field for CMD. Only AddDocumentComments stores a command here; every other method
    ''' keeps its command in a local variable.
    ''' </summary>
    Private _cmd As DbCommand
    ''' <summary>
    ''' Backing field for DB, set once in the constructor and read by every data method.
    ''' </summary>
    Private _db As Database

    Public Shared Function Instance() As ProviderManager
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds the Database from the named connection string in configuration. If the name is
    ''' missing or invalid, the factory throws and no instance is created.
    ''' </summary>
    Public Sub New()
        DB = DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")
    End Sub
#Region "Properties"

    Private Property DB() As Database
        Get
            Return _db
        End Get
        Set(ByVal value As Database)
            _db = value
        End Set
    End Property

#End Region

    Private Property CMD() As DbCommand
        Get
            Return _cmd
        End Get
        Set(ByVal value As DbCommand)
            _cmd = value
        End Set
    End Property

    Public Overrides Sub UpdateUploadedFile(ID As Integer, binaryDocument As Byte(), userid As Integer)

        Try
            Dim cmd As DbCommand = Nothing
            Dim parm As DbParameter
            cmd = DB.GetStoredProcCommand("SUPPORT.uspUpdateUploadedFile")


            Dim objID As DbParameter = cmd.CreateParameter
            With objID
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@DocumentID"
                .Value = ID
            End With

            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Binary
                .Direction = ParameterDirection.Input
                .ParameterName = "@BinaryDocument"
                .Value = binaryDocument
            End With

            Dim updatedBy As DbParameter = cmd.CreateParameter
            With updatedBy
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@UpdatedBy"
                .Value = userid
            End With

            ' Each parameter is created by this command and added to its collection. A parameter
            ' built on a different command could not be attached here.
            With cmd.Parameters
                .Add(updatedBy)
                .Add(parm)
                .Add(objID)
            End With
            Me.DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

#Region "AddDocumentComments"
    ''' <summary>
    ''' Saves a reader's feedback on a document: whether it was helpful, a rating, optional comment
    ''' text and the author. Optional values are left off the call entirely instead of being sent as
    ''' nulls, so the procedure's own defaults apply to them.
    ''' </summary>
    Public Overrides Sub AddDocumentComments(obj As IProviderParameters, userid As Integer)
        Try
            Dim AddObj As New DraviVio.CommonEntities.Library.EntitySupport.AddDocumentCommentsRequest
            ' The incoming IProviderParameters must be an AddDocumentCommentsRequest at run time.
            ' Any other type fails the conversion, and the exception is rethrown by the Catch.
            AddObj = obj
            CMD = DB.GetStoredProcCommand("SUPPORT.ADD_DOCUMENT_COMMENT")
            ' The document id is only sent when it is positive. For example, a request with
            ' DocumentID 0 calls the procedure with no @DOCUMENTID at all.
            If AddObj.DocumentID > 0 Then
                DB.AddInParameter(CMD, "@DOCUMENTID", DbType.Int32, AddObj.DocumentID)
            End If
            DB.AddInParameter(CMD, "@HELPFUL", DbType.Boolean, AddObj.Helpful)
            DB.AddInParameter(CMD, "@RATING", DbType.Int32, AddObj.Rating)
            ' Comments must not be Nothing, since Trim is called on it. Whitespace-only text such
            ' as "   " trims to empty and is left off. Otherwise the trimmed text is sent.
            If AddObj.Comments.Trim <> "" Then
                DB.AddInParameter(CMD, "@COMMENTS", DbType.String, AddObj.Comments.Trim)
            End If
            If Not AddObj.CreatedBy Is Nothing Then
                DB.AddInParameter(CMD, "@CREATEDBY", DbType.String, AddObj.CreatedBy)
            End If
            ' The procedure is run through ExecuteDataSet, and the resulting DataSet is discarded.
            DB.ExecuteDataSet(CMD)

        Catch ex As Exception
            Throw ex
        Finally
            ' The shared CMD is disposed on success and on failure. The next call to this method
            ' builds a fresh command before using it.
            If Not CMD Is Nothing Then
                CMD.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "RelatedDocuments"
    ''' <summary>
    ''' Lists the documents linked to one document as id and title pairs. Each row becomes a small
    ''' dictionary stored under its position, and the text is decoded before it is returned.
    ''' </summary>
    Public Overrides Function GetRelatedDocuments(ID As Integer) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_RELATED_DOCUMENTS")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                ' The integer id passes through HtmlEncode before it is bound. Digits have no HTML
                ' entities, so the value reaching the Int32 parameter is the same number.
                .Value = HtmlEncode(ID)
            End With
            With cmd.Parameters
                .Add(parm)
            End With
            dr = Me.DB.ExecuteReader(cmd)
            Dim rowNumber As Integer
            rowNumber = 0
            Do While dr.Read()
                Dim record As New Dictionary(Of String, Object)
                record.Add("HTMLDOcumentID", HtmlDecode(CStr(dr("HTMLDOcumentID"))))
                record.Add("Title", HtmlDecode(CStr(dr("Title"))))
                ' Results is keyed by String, so the Integer rowNumber becomes "0", "1" and so on, one
                ' key per row in reader order. Callers look rows up by these strings.
                Results.Add(rowNumber, record)
                rowNumber = rowNumber + 1
            Loop
            ' The reader is closed once all rows are copied. The Finally also disposes it, so a
            ' read that fails partway still releases the connection.
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Removes the link between ID and IDtoRemove. The two ids are passed as article and related
    ''' article, in the same roles that RelateDocument uses to create the link.
    ''' </summary>
    Public Overrides Sub RemoveDocumentRelation(ID As Integer, ByRef IDtoRemove As Integer, userid As Integer)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim parm2 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.REMOVE_RELATED_ARTICLES")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@ArticleID"
                .Value = ID
            End With

            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@RelatedArticleID"
                .Value = IDtoRemove
            End With
            With cmd.Parameters
                .Add(parm)
                .Add(parm2)
            End With
            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns every document as id and title. The result has the same row dictionary shape as
    ''' GetRelatedDocuments, keyed "0", "1" and so on in reader order.
    ''' </summary>
    Public Overrides Function GetAllDocuments() As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim Results As Dictionary(Of String, Object)
        Dim dr As IDataReader

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_ALL_DOCUMENTS")
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            Do While dr.Read()
                Dim record As New Dictionary(Of String, Object)
                record.Add("HTMLDOcumentID", HtmlDecode(CStr(dr("HTMLDOcumentID"))))
                record.Add("Title", HtmlDecode(CStr(dr("Title"))))
                Results.Add(rowNumber, record)
                rowNumber = rowNumber + 1
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Creates a link from article ID to article IDtoRelate. RemoveDocumentRelation undoes it when
    ''' given the same two ids in the same order.
    ''' </summary>
    Public Overrides Sub RelateDocument(ID As Integer, ByRef IDtoRelate As Integer, userid As Integer)

        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim parm2 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.ADD_RELATED_ARTICLE")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@ArticleID"
                .Value = ID
            End With

            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@RelatedArticleID"
                .Value = IDtoRelate
            End With
            With cmd.Parameters
                .Add(parm)
                .Add(parm2)
            End With
            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub
#End Region

#Region "AddDocument"
    ''' <summary>
    ''' Inserts a new document in a folder and returns the id the procedure assigns. Title, summary,
    ''' HTML body and keywords are all HTML-encoded, matching UpdateDocument and the decoding done
    ''' by the readers.
    ''' </summary>
    Public Overrides Function AddDocument(folderID As Integer, HTML As String, ID As Integer, KeyWords As String, Summary As String, Title As String, userid As Integer) As Integer
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim parm2 As DbParameter
        Dim parm3 As DbParameter
        Dim parm4 As DbParameter
        Dim parm5 As DbParameter
        Dim parm6 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.ADD_DOCUMENT")
            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                .Value = folderID
            End With

            parm6 = cmd.CreateParameter
            With parm6
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@title"
                ' Text is stored HTML-encoded, and every reader in this class applies HtmlDecode.
                ' For example, a title "Q&A" is saved as "Q&amp;A". Writing without HtmlEncode
                ' would let an entity typed by the author be decoded on read.
                .Value = HtmlEncode(Title)
            End With

            parm5 = cmd.CreateParameter
            With parm5
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@summary"
                ' Summary, HTML and KeyWords are encoded the same way as the title. A body
                ' containing "<p>" is therefore stored as "&lt;p&gt;" and restored by HtmlDecode
                ' when read.
                .Value = HtmlEncode(Summary)
            End With

            parm3 = cmd.CreateParameter
            With parm3
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@HTML"
                .Value = HtmlEncode(HTML)
            End With

            parm4 = cmd.CreateParameter
            With parm4
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@KeyWords"
                .Value = HtmlEncode(KeyWords)
            End With

            ' The new document id comes back through this output parameter. It is the only way
            ' AddDocument learns the value it returns.
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Output
                .ParameterName = "@documentID"
            End With
            With cmd.Parameters
                .Add(parm2)
                .Add(parm6)
                .Add(parm5)
                .Add(parm3)
                .Add(parm4)
                .Add(parm)
            End With

            DB.ExecuteNonQuery(cmd)
            ' The output value is read only after ExecuteNonQuery finishes. If the procedure
            ' leaves it null, CInt throws and the exception is rethrown to the caller. The
            ' incoming ID argument is overwritten and never sent.
            ID = CInt(parm.Value)
            Return ID
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
#End Region

#Region "AddFolder"
    Public Overrides Function AddFolder(ID As Integer, Name As String, NumberOfChildren As Integer, ParentFolderID As Integer, userid As Integer) As Integer
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim parm2 As DbParameter
        Dim parm3 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.ADD_DOCUMENT_FOLDER")
            parm3 = cmd.CreateParameter
            With parm3
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@name"
                ' The name is stored HTML-encoded. The folder lists and GetFolder decode it.
                .Value = HtmlEncode(Name)
            End With
            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@parent"
                .Value = ParentFolderID
            End With

            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Output
                .ParameterName = "@folderID"
            End With
            With cmd.Parameters
                .Add(parm3)
                .Add(parm2)
                .Add(parm)
            End With
            DB.ExecuteNonQuery(cmd)
            ' The value is read after execution. A null output makes CInt throw, and that
            ' exception reaches the caller through the Catch.
            Return CInt(parm.Value)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
#End Region

#Region "DeleteDocument"
    ''' <summary>
    ''' Deletes one document by id through a single stored procedure call.
    ''' </summary>
    Public Overrides Sub DeleteDocument(documentID As Integer, userid As Integer)
        Dim cmd As DbCommand
        Dim parm As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.REMOVE_DOCUMENT")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@documentID"
                .Value = documentID
            End With
            cmd.Parameters.Add(parm)
            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub
#End Region

#Region "DeleteFolder"
    ''' <summary>
    ''' Deletes a folder in three separate commands: the stored procedure, then re-parenting of the
    ''' child folders, then removal of the folder row. For example, deleting folder 7 with
    ''' subfolders 8 and 9 runs the procedure for 7, sets the parent of 8 and 9 to 0, and then
    ''' deletes row 7. The commands run one after another with no shared transaction, so an error in
    ''' a later step leaves the earlier steps applied.
    ''' </summary>
    Public Overrides Sub DeleteFolder(FolderID As Integer, userid As Integer)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim sql As String
        Dim cmd2 As DbCommand
        Dim parm2 As DbParameter
        Dim sql2 As String
        Dim cmd3 As DbCommand


        Try
            cmd3 = DB.GetStoredProcCommand("SUPPORT.REMOVE_FOLDER")
            Dim folder As DbParameter = cmd3.CreateParameter
            With folder
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@unassignedID"
                ' A fixed value of 1 is passed as @unassignedID on every call, whatever folder is
                ' being deleted.
                .Value = 1
            End With
            Dim dparm As DbParameter = cmd3.CreateParameter
            With dparm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                .Value = FolderID
            End With
            With cmd3.Parameters
                .Add(folder)
                .Add(dparm)
            End With
            DB.ExecuteNonQuery(cmd3)
            ' Direct children are moved to parent 0 before the folder row is deleted, so no folder
            ' is left with a ParentFolderID that points at a deleted row. Deeper descendants keep
            ' their own parents.
            sql = "Update support.DocumentFolder Set ParentFolderID = 0 Where ParentFolderID = @folderID"
            cmd = DB.GetSqlStringCommand(sql)
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                .Value = FolderID
            End With
            cmd.Parameters.Add(parm)
            DB.ExecuteNonQuery(cmd)
            ' The folder row itself is removed last, by primary key.
            sql2 = "Delete From support.DocumentFolder Where DocumentFolderID = @folderID"
            cmd2 = DB.GetSqlStringCommand(sql2)
            parm2 = cmd2.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                .Value = FolderID
            End With
            cmd2.Parameters.Add(parm2)
            DB.ExecuteNonQuery(cmd2)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub
#End Region

#Region "Document"
    ''' <summary>
    ''' Returns the keyword values produced by the distinct-keywords procedure, decoded, one row
    ''' dictionary per row under a "KEYWORDS" key.
    ''' </summary>
    Public Overrides Function GetDistinctKeyWords() As System.Collections.Generic.Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim Results As Dictionary(Of String, Object)
        Dim dr As IDataReader

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_DISTINCT_KEYWORDS")
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            Do While dr.Read()
                Dim record As New Dictionary(Of String, Object)
                record.Add("KEYWORDS", HtmlDecode(CStr(dr("KEYWORDS"))))
                Results.Add(rowNumber, record)
                rowNumber = rowNumber + 1
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Finds documents matching one keyword and returns full rows with id, title, summary, HTML and
    ''' keywords, all decoded.
    ''' </summary>
    Public Overrides Function GetDocumentByKeyword(Keyword As String) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader
        Dim docID As Object

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_DOCUMENT_BYKEYWORD")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@KeyWord"
                ' The keyword is HTML-encoded like the stored keywords. For example, a keyword
                ' containing "&" is compared as "&amp;".
                .Value = HtmlEncode(Keyword)
            End With
            cmd.Parameters.Add(parm)
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            ' docID holds the decoded id of the current row only, so that it can be checked as an
            ' integer below.
            docID = Nothing
            Do While dr.Read()
                Dim ErrorHandle As Integer

                Dim record As New Dictionary(Of String, Object)
                docID = HtmlDecode(CStr(dr("HTMLDOcumentID")))
                ' If a row's HTMLDOcumentID does not convert to an Integer, CInt throws and the
                ' row is skipped. rowNumber is not advanced, so the keys stay "0", "1", "2" with no
                ' gaps.
                Try
                    ErrorHandle = CInt(docID)
                    ' IIf evaluates both branches before choosing one. The DBNull tests pick a
                    ' value, but they do not stop either column from being read.
                    record.Add("HTMLDOcumentID", HtmlDecode(CStr(IIf(dr("HTMLDOcumentID") Is DBNull.Value, -1, dr("HTMLDOcumentID")))))
                    record.Add("Title", HtmlDecode(CStr(IIf(dr("Title") Is DBNull.Value, "", dr("Title")))))
                    record.Add("Summary", HtmlDecode(CStr(IIf(dr("Summary") Is DBNull.Value, "", dr("Summary")))))
                    record.Add("HTML", HtmlDecode(CStr(IIf(dr("HTML") Is DBNull.Value, "", dr("HTML")))))
                    record.Add("KEYWORDS", HtmlDecode(CStr(IIf(dr("KEYWORDS") Is DBNull.Value, "", dr("KEYWORDS")))))
                    Results.Add(rowNumber, record)
                    rowNumber = rowNumber + 1
                Catch ex As Exception
                    ' A skipped row only produces a console line. The caller sees fewer entries
                    ' and receives no error.
                    Console.WriteLine("message")
                End Try

            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the folder or folders that hold a document. DocumentFolderID is returned as the raw
    ''' column value, and only the name is decoded.
    ''' </summary>
    Public Overrides Function GetDocumentFolderIDByDocumentID(DocumentID As Integer) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_FOLDERID_BY_DOCUMENTID")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@DocumentID"
                .Value = DocumentID
            End With
            cmd.Parameters.Add(parm)
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            Do While dr.Read()
                Dim record As New Dictionary(Of String, Object)
                record.Add("DocumentFolderID", dr("DocumentFolderID"))
                record.Add("DocumentFolderName", HtmlDecode(CStr(dr("DocumentFolderName"))))
                Results.Add(rowNumber, record)
                rowNumber = rowNumber + 1
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns one document as a flat dictionary rather than a list of rows. No matching row gives
    ''' an empty dictionary. More than one row makes the second Add of "HTML" throw, because
    ''' Dictionary.Add rejects a key it already holds.
    ''' </summary>
    Public Overrides Function GetDocument(documentID As Integer) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_DOCUMENT")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@documentID"
                .Value = documentID
            End With
            cmd.Parameters.Add(parm)
            Results = New Dictionary(Of String, Object)
            dr = DB.ExecuteReader(cmd)
            Do While dr.Read()
                Results.Add("HTML", HtmlDecode(CStr(dr("HTML"))))
                ' The keys here are "HTMLDocumentID" and "Keywords", while the list readers use
                ' "HTMLDOcumentID" and "KEYWORDS". Dictionary keys are case-sensitive by default,
                ' so callers must use the exact spelling for each method.
                Results.Add("HTMLDocumentID", dr("HTMLDocumentID"))
                ' Only KEYWORDS has a DBNull fallback here. A null HTML, Summary or Title makes
                ' CStr throw, and the exception is rethrown.
                Results.Add("Keywords", HtmlDecode(CStr(IIf(dr("KEYWORDS") Is DBNull.Value, "", dr("KEYWORDS")))))
                Results.Add("Summary", HtmlDecode(CStr(dr("Summary"))))
                Results.Add("Title", HtmlDecode(CStr(dr("Title"))))
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function
#End Region

#Region "Firmware Upgrade"
    ''' <summary>
    ''' Runs the firmware upgrade eligibility check. The five inputs are copied onto a
    ''' ClsCheckLegacyWIFI instance, the instance is passed to its own checkEligibilityStatus, and
    ''' the resulting string is returned unchanged.
    ''' </summary>
    Public Overrides Function GetEligibility(account As String, mac As String, phone As String, zipAccount As String, zipPhone As String) As String

        Try

            Dim myClsCheckLegacyWIFI As CheckFirmwareUpgradeEligibility.ClsCheckLegacyWIFI = New CheckFirmwareUpgradeEligibility.ClsCheckLegacyWIFI()

            myClsCheckLegacyWIFI.AccountNumber = account
            myClsCheckLegacyWIFI.MacAddress = mac
            myClsCheckLegacyWIFI.PhoneNumber = phone
            myClsCheckLegacyWIFI.ZipCodeAccount = zipAccount
            myClsCheckLegacyWIFI.ZipCodePhone = zipPhone

            Return myClsCheckLegacyWIFI.checkEligibilityStatus(myClsCheckLegacyWIFI)

        Catch Ex As Exception
            Throw Ex
        Finally

        End Try
    End Function
#End Region

#Region "GetAllFolders"
    ''' <summary>
    ''' Returns the first table from the all-folders procedure as a DataTable. Text in it is not
    ''' decoded. If the DataSet has no tables, the method returns Nothing.
    ''' </summary>
    Public Overrides Function GetAllFolders() As System.Data.DataTable
        Dim cmd As DbCommand
        Dim ds As DataSet
        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_All_FOLDERS")
            ds = DB.ExecuteDataSet(cmd)
            ' Using disposes the DataSet as the block exits, including when the Return inside it
            ' runs. The DataTable handed back was already taken from its Tables collection.
            Using ds
                If ds IsNot Nothing AndAlso ds.Tables.Count <> 0 Then
                    Return ds.Tables(0)
                End If
            End Using
            Return Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Lists the folders returned by the top-level folders procedure as id and decoded name. The
    ''' dictionary shape is the same as in GetDocumentFolderIDByDocumentID.
    ''' </summary>
    Public Overrides Function GetDocumentFolders() As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim dr As IDataReader

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_DOCUMENTFOLDERS")
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            Do While dr.Read()
                Dim record As New Dictionary(Of String, Object)
                record.Add("DocumentFolderID", dr("DocumentFolderID"))
                record.Add("DocumentFolderName", HtmlDecode(CStr(dr("DocumentFolderName"))))
                Results.Add(rowNumber, record)
                rowNumber = rowNumber + 1
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Lists the subfolders of one parent as id, decoded name and child count.
    ''' </summary>
    Public Overrides Function GetDocumentFolders(parentFolderID As Integer) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_SUBDOCUMENTFOLDERS")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@ParentFolderID"
                .Value = parentFolderID
            End With
            cmd.Parameters.Add(parm)
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            Do While dr.Read()
                Dim record As New Dictionary(Of String, Object)
                record.Add("DocumentFolderID", dr("DocumentFolderID"))
                record.Add("DocumentFolderName", HtmlDecode(CStr(dr("DocumentFolderName"))))
                ' NumberOfChildren is converted to a String and passed through HtmlDecode, so
                ' callers receive text. For example, a count of 3 arrives as "3", not as an
                ' Integer.
                record.Add("NumberOfChildren", HtmlDecode(CStr(dr("NumberOfChildren"))))
                Results.Add(rowNumber, record)
                rowNumber = rowNumber + 1
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns one folder as a flat dictionary with its id, decoded name and parent id. As in
    ''' GetDocument, zero rows give an empty dictionary and a second row throws on the duplicate
    ''' key.
    ''' </summary>
    Public Overrides Function GetFolder(folderID As Integer) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_FOLDER")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                .Value = folderID
            End With
            cmd.Parameters.Add(parm)
            Results = New Dictionary(Of String, Object)
            dr = DB.ExecuteReader(cmd)
            Do While dr.Read()
                Results.Add("DocumentFolderID", dr("DocumentFolderID"))
                ' DocumentFolderName is decoded, as in the folder lists. For example, a stored
                ' "A&amp;B" comes back as "A&B".
                Results.Add("DocumentFolderName", HtmlDecode(CStr(dr("DocumentFolderName"))))
                Results.Add("ParentFolderID", dr("ParentFolderID"))
            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function
#End Region

#Region "documents"
    ''' <summary>
    ''' Lists the documents in one folder with the same five decoded fields and the same
    ''' row-skipping behaviour as GetDocumentByKeyword.
    ''' </summary>
    Public Overrides Function GetFolderDocuments(folderID As Integer) As Dictionary(Of String, Object)
        Dim Results As Dictionary(Of String, Object)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim dr As IDataReader
        Dim docID As Object

        Try
            Results = New Dictionary(Of String, Object)
            cmd = DB.GetStoredProcCommand("SUPPORT.GET_DOCUMENTS")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@folderID"
                .Value = folderID
            End With
            cmd.Parameters.Add(parm)
            dr = DB.ExecuteReader(cmd)
            Dim rowNumber As Integer = 0
            docID = Nothing
            Do While dr.Read()
                Dim ErrorHandle As Integer

                Dim record As New Dictionary(Of String, Object)
                docID = HtmlDecode(CStr(dr("HTMLDOcumentID")))
                ' If a row's HTMLDOcumentID does not convert to an Integer, CInt throws and the
                ' row is skipped. rowNumber is not advanced, so the keys stay contiguous from "0".
                Try
                    ErrorHandle = CInt(docID)
                    record.Add("HTMLDOcumentID", HtmlDecode(CStr(IIf(dr("HTMLDOcumentID") Is DBNull.Value, -1, dr("HTMLDOcumentID")))))
                    record.Add("Title", HtmlDecode(CStr(IIf(dr("Title") Is DBNull.Value, "", dr("Title")))))
                    record.Add("Summary", HtmlDecode(CStr(IIf(dr("Summary") Is DBNull.Value, "", dr("Summary")))))
                    record.Add("HTML", HtmlDecode(CStr(IIf(dr("HTML") Is DBNull.Value, "", dr("HTML")))))
                    record.Add("KEYWORDS", HtmlDecode(CStr(IIf(dr("KEYWORDS") Is DBNull.Value, "", dr("KEYWORDS")))))
                    Results.Add(rowNumber, record)
                    rowNumber = rowNumber + 1
                Catch ex As Exception
                    ' A skipped row only writes this console line and is left out of the result.
                    ' No error reaches the caller.
                    Console.WriteLine("message")
                End Try

            Loop
            dr.Close()
            Return Results
        Catch ex As Exception
            Throw ex
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Moves a document to another folder by sending its id and the target folder id to the move
    ''' procedure.
    ''' </summary>
    Public Overrides Sub MoveDocument(documentID As Integer, newFolderID As Integer, userid As Integer)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim parm2 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.MOVE_DOCUMENT")
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@documentID"
                .Value = documentID
            End With
            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@newFolderID"
                .Value = newFolderID
            End With
            With cmd.Parameters
                .Add(parm)
                .Add(parm2)
            End With
            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites a document's title, summary, HTML and keywords by id. All four text values are
    ''' HTML-encoded, as in AddDocument, so the readers' HtmlDecode restores them.
    ''' </summary>
    Public Overrides Sub UpdateDocument(HTML As String, ID As Integer, KeyWords As String, Summary As String, Title As String, userid As Integer)
        Dim cmd As DbCommand
        Dim parm, parm50, parm51, parm52, parm2 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.UPDATE_DOCUMENT")
            parm50 = cmd.CreateParameter
            With parm50
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@HTML"
                .Value = HtmlEncode(HTML)
            End With

            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@documentID"
                .Value = ID
            End With

            parm51 = cmd.CreateParameter
            With parm51
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@keywords"
                .Value = HtmlEncode(KeyWords)
            End With
            parm52 = cmd.CreateParameter
            With parm52
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@summary"
                .Value = HtmlEncode(Summary)
            End With
            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@title"
                .Value = HtmlEncode(Title)
            End With
            ' Every parameter is added here before execution. A parameter that is created but not
            ' added would never reach the procedure.
            With cmd.Parameters
                .Add(parm2)
                .Add(parm51)
                .Add(parm52)
                .Add(parm50)
                .Add(parm)
            End With
            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Renames a folder and sets its parent by folder id. The name is HTML-encoded to match
    ''' AddFolder and the readers.
    ''' </summary>
    Public Overrides Sub UpdateFolder(ID As Integer, Name As String, NumberOfChildren As Integer, ParentFolderID As Integer, userid As Integer)
        Dim cmd As DbCommand
        Dim parm As DbParameter
        Dim parm2 As DbParameter
        Dim parm3 As DbParameter

        Try
            cmd = DB.GetStoredProcCommand("SUPPORT.UPDATE_FOLDER")
            parm3 = cmd.CreateParameter
            With parm3
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .ParameterName = "@Name"
                .Value = HtmlEncode(Name)
            End With
            parm2 = cmd.CreateParameter
            With parm2
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@ParentID"
                .Value = ParentFolderID
            End With
            parm = cmd.CreateParameter
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = "@FolderID"
                .Value = ID
            End With

            With cmd.Parameters
                .Add(parm3)
                .Add(parm2)
                .Add(parm)
            End With
            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Loads a stored file as a pair: the first column of the first row as a String key and the
    ''' second column as the bytes. When there is no table or no row, execution reaches End
    ''' Function, and the default pair is returned with Key and Value both Nothing.
    ''' </summary>
    Public Overrides Function GetBinaryDocument(ID As Integer) As KeyValuePair(Of String, Byte())
        Dim cmd As DbCommand
        Dim sql As String

        Dim parm As DbParameter
        Dim ParameterName As String = "@HTMLDocumentID"

        Dim ds As DataSet
        sql = "Support.GET_SUPPORTDOCUMENT_BY_DOCUMENTID"
        cmd = DB.GetStoredProcCommand(sql)
        parm = cmd.CreateParameter()
        Try
            With parm
                .DbType = DbType.Int32
                .Direction = ParameterDirection.Input
                .ParameterName = ParameterName
                .Value = ID
            End With
            cmd.Parameters.Add(parm)
            ds = DB.ExecuteDataSet(cmd)
            If ds IsNot Nothing AndAlso ds.Tables.Count <> 0 Then
                If ds.Tables(0).Rows.Count <> 0 Then
                    ' Only row 0 is read, so any further rows from the procedure are ignored. A
                    ' DBNull in either column fails the CType and is wrapped below.
                    Return New KeyValuePair(Of String, Byte())(CType(ds.Tables(0).Rows(0)(0), String), CType(ds.Tables(0).Rows(0)(1), Byte()))
                End If
            End If
        Catch ex As Exception
            ' Every failure inside the Try, including a bad cast of either column, surfaces as
            ' this ApplicationException, with the original exception inside. Errors from
            ' building the command above the Try are not wrapped.
            Throw New ApplicationException("Error retriving Document", ex)
        End Try
    End Function


    ''' <summary>
    ''' Sends one email through the SMTP server whose address is stored in application state under
    ''' "SMTP_SERVER". The body is sent as HTML only when isHTML is True.
    ''' </summary>
    Public Overrides Sub SendEMail(FromMailID As String, ToMailID As String, Subject As String, Body As String, Optional isHTML As Boolean = False)
        Try

            Dim smtpServer As String
            ' HttpContext.Current exists only while a web request is being handled. Outside a
            ' request, this line throws inside the Try.
            smtpServer = CStr(HttpContext.Current.Application("SMTP_SERVER"))
            ' Both the client and the message are disposed when their Using blocks end, whether
            ' Send succeeds or throws.
            Using client As New SmtpClient(smtpServer)
            Using message As New MailMessage(FromMailID, ToMailID)
            With message
                .Subject = Subject
                .Body = Body
            End With
            message.IsBodyHtml = isHTML
            ' Any exception from here or above, such as a missing server setting, a malformed
            ' address or an SMTP error, is caught by the empty Catch. The call then returns
            ' normally without sending.
            client.Send(message)
            End Using
            End Using

        Catch ex As Exception
        End Try
    End Sub


#End Region

End Class
