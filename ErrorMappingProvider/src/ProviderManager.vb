' Maps error codes that a data source reports to user-facing messages, using a dictionary cached
' in web application state under "ERROR_CODE_MAPPING_COLLECTION". GetErrorMessageList routes by
' source name, and for the member-services names the private helper splits a comma-delimited code
' list and looks up each code by source name plus code. It then joins the chosen messages. A code
' missing from the cache is inserted through a stored procedure, a notification email is sent, and
' UpdateErrorMappingCollection rebuilds the whole cache from the mapping table. Every database
' step assigns its own command to the shared CMD field and disposes it when done.
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports DraviVio.CommonEntities.Library
Public Class ProviderManager
    Implements DraviVio.CommonEntities.Library.IErrorMappingProvider

    ''' <summary>
    ''' Created once in the constructor and used by every query and stored-procedure call on this
    ''' instance.
    ''' </summary>
    Private _db As Database
    ''' <summary>
    ''' Holds only the command of the database step in progress; AddNewError and
    ''' UpdateErrorMappingCollection each overwrite it and dispose it.
    ''' </summary>
    Private _cmd As DbCommand

    Public Sub New()
        ' DatabaseFactory resolves this named connection entry from configuration, so a missing or
        ' invalid entry makes construction throw.
        Me.DB = DatabaseFactory.CreateDatabase("Rennotor.Website.WS.CommerceEngineConnectionString")
    End Sub

    Public Shared Function Instance() As ProviderManager
        Return Nothing
    End Function
#Region " Properties "
    Private Property DB() As Database
        Get
            Return Me._db
        End Get
        Set(ByVal Value As Database)
            Me._db = Value
        End Set
    End Property

    Private Property CMD() As DbCommand
        Get
            Return Me._cmd
        End Get
        Set(ByVal Value As DbCommand)
            Me._cmd = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Reads the SMTP server name from application state, so it needs a live HttpContext. Any
    ''' exception, including a missing context or a failed send, is caught and discarded, and the
    ''' caller continues without notice.
    ''' </summary>
    Private Sub SendEMail(ByVal FromMailID As String, ByVal ToMailID As String, ByVal Subject As String, ByVal Body As String, Optional ByVal isHTML As Boolean = False)
        Try
            Dim strSMTPServer As String = System.Web.HttpContext.Current.Application("SMTP_SERVER")
            ' The nested Using blocks dispose the message and the client even when Send throws.
            Using ce_smtp As New System.Net.Mail.SmtpClient(strSMTPServer)
            Using ce_mail As New System.Net.Mail.MailMessage(FromMailID, ToMailID)
            With ce_mail
                .Subject = Subject
                .Body = Body
            End With
            ' AddNewError passes True here because its body contains <br> tags.
            ce_mail.IsBodyHtml = isHTML
            ce_smtp.Send(ce_mail)
            End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record for an unmapped error through a stored procedure, then emails a notice.
    ''' Every exception is caught, so the caller never sees a failure of the insert or the email.
    ''' </summary>
    Private Sub AddNewError(ByVal DataSourceName As String, ByVal DataSourceLocation As String, ByVal DataSourceErrorCode As String, _
                            ByVal DataSourceErrorMessage As String, ByVal CCOMRelatedErrorCode As String, ByVal CCOMDisplayMessage As String)
        Try
            Me.CMD =
                    Me.DB.GetStoredProcCommand("ADMIN.ADD_NEW_ERROR_RECORD_ON_DEMAND_FROM_DRAVIVIO")

            ' A null or whitespace-only name is sent as DBNull rather than as text; for example, "
            ' " trims to length 0.
            If Not (DataSourceName Is Nothing) Then
                If DataSourceName.Trim.Length > 0 Then
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_NAME", DbType.String, DataSourceName)
                Else
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_NAME", DbType.String, DBNull.Value)
                End If
            Else
                Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_NAME", DbType.String, DBNull.Value)
            End If
            If Not (DataSourceName Is Nothing) Then
                If DataSourceName.Trim.Length > 0 Then
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_LOCATION", DbType.String, DataSourceLocation)
                Else
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_LOCATION", DbType.String, DBNull.Value)
                End If
            Else
                Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_LOCATION", DbType.String, DBNull.Value)
            End If
            If Not (DataSourceName Is Nothing) Then
                If DataSourceName.Trim.Length > 0 Then
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_ERROR_CODE", DbType.String, DataSourceErrorCode)
                Else
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_ERROR_CODE", DbType.String, DBNull.Value)
                End If
            Else
                Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_ERROR_CODE", DbType.String, DBNull.Value)
            End If
            If Not (DataSourceName Is Nothing) Then
                If DataSourceName.Trim.Length > 0 Then
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_ERROR_MESSAGE", DbType.String, DataSourceErrorMessage)
                Else
                    Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_ERROR_MESSAGE", DbType.String, DBNull.Value)
                End If
            Else
                Me.DB.AddInParameter(Me.CMD, "@DATA_SOURCE_ERROR_MESSAGE", DbType.String, DBNull.Value)
            End If
            If Not (DataSourceName Is Nothing) Then
                If DataSourceName.Trim.Length > 0 Then
                    Me.DB.AddInParameter(Me.CMD, "@CCOM_RELATED_ERROR_CODE", DbType.String, DataSourceErrorCode)
                Else
                    Me.DB.AddInParameter(Me.CMD, "@CCOM_RELATED_ERROR_CODE", DbType.String, DBNull.Value)
                End If
            Else
                Me.DB.AddInParameter(Me.CMD, "@CCOM_RELATED_ERROR_CODE", DbType.String, DBNull.Value)
            End If
            If Not (DataSourceName Is Nothing) Then
                If DataSourceName.Trim.Length > 0 Then
                    Me.DB.AddInParameter(Me.CMD, "@CCOM_DISPLAY_MESSAGE", DbType.String, DataSourceErrorMessage)
                Else
                    Me.DB.AddInParameter(Me.CMD, "@CCOM_DISPLAY_MESSAGE", DbType.String, DBNull.Value)
                End If
            Else
                Me.DB.AddInParameter(Me.CMD, "@CCOM_DISPLAY_MESSAGE", DbType.String, DBNull.Value)
            End If

            ' The email below is sent only if the insert returns normally, because an exception
            ' jumps straight to the Catch block.
            Me.DB.ExecuteNonQuery(Me.CMD)
            ' Sender and receiver addresses come from application state, and the subject and body
            ' name the lowercased machine name so the notice shows which server added the row.
            SendEMail(System.Web.HttpContext.Current.Application("EXCEPTION_EMAIL_SENDER"), System.Web.HttpContext.Current.Application("EXCEPTION_MAIL_RECEIVER"), _
                "A NEW EXCEPTION RECORD WAS ADDED FROM - " & System.Environment.MachineName().ToLower, "A NEW EXCEPTION RECORD WAS ADDED FROM - " & System.Environment.MachineName().ToLower & ".  Please find the table and update the site.example friendly display message. <br> " & _
                "ERROR CODE: " & DataSourceErrorCode & "<BR> ERROR MESSAGE: " & DataSourceErrorMessage, True)
        Catch ex As Exception

        Finally
            ' Runs whether or not the insert succeeded; the null check covers the case where no
            ' command was ever assigned to CMD.
            If Not (Me.CMD Is Nothing) Then
                Me.CMD.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Only RALMETEC, MEMBERSERVICESPROVIDER and MEMBERSERVICES produce messages. A null name or an
    ''' unlisted name returns Nothing. aryErrorList is passed where the helper expects a String, so
    ''' it must hold the comma-delimited codes as text.
    ''' </summary>
    Public Function GetErrorMessageList(ByVal strDataSourceName As String, ByVal aryErrorList As Object, ByVal strErrorMessage As String) As String Implements DraviVio.CommonEntities.Library.IErrorMappingProvider.GetErrorMessageList
        If Not (strDataSourceName Is Nothing) Then
            ' Matching ignores case and surrounding spaces; the cache lookups trim the name and
            ' the reloaded cache ignores case.
            Select Case strDataSourceName.Trim.ToUpper

                ' Cases with no statements leave the Select and reach the final Return Nothing, so
                ' these listed sources return Nothing too.
                Case "CONTENTPROVIDER"

                Case "EBSSERVICESPROVIDER"

                Case "RALMETEC"
                    ' The untrimmed name is passed on, and the helper trims it. Because cache keys
                    ' start with the source name, a code stored under "MEMBERSERVICES" is not
                    ' found when it is looked up as "RALMETEC".
                    Return GetErrorMessageList_MEMBERSERVICESPROVIDER(strDataSourceName, aryErrorList, strErrorMessage)
                Case "MEMBERSERVICESPROVIDER"
                    Return GetErrorMessageList_MEMBERSERVICESPROVIDER(strDataSourceName, aryErrorList, strErrorMessage)
                Case "MEMBERSERVICES"
                    Return GetErrorMessageList_MEMBERSERVICESPROVIDER(strDataSourceName, aryErrorList, strErrorMessage)
                Case "SEARCHPROVIDER"

                Case "SUPPORTPROVIDER"

                Case "WEBCONFIGPROVIDER"

                Case Else
                    Return Nothing
            End Select
        Else
            Return Nothing
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the messages for all codes, joined in input order. Keys are the trimmed name
    ''' followed by the trimmed code: name " MemberServices " with codes "101, 205" gives the keys
    ''' "MemberServices101" and "MemberServices205". Any exception, including one from the cache
    ''' reload, makes the whole call return Nothing.
    ''' </summary>
    Private Function GetErrorMessageList_MEMBERSERVICESPROVIDER(ByVal strDataSourceName As String, ByVal commaDelimitedErrorCodes As String, ByVal strErrorMessage As String) As String
        Try
            Dim aryListOfMessages() As String
            Dim strMessages As String
            ' Trimmed so that the keys built below match keys built from the stored name.
            strDataSourceName = strDataSourceName.Trim
            ' A blank or whitespace-only list skips the loop and leaves aryListOfMessages as
            ' Nothing, so strMessages stays Nothing and Nothing is returned.
            If commaDelimitedErrorCodes Is Nothing Then
                Return Nothing
            End If
            If Not commaDelimitedErrorCodes Is Nothing Then
                If (commaDelimitedErrorCodes.Trim() <> "") Then
                    ' Empty entries are kept: "101,,205" gives three entries, and the middle one
                    ' is looked up under the bare source name.
                    Dim aryError() As String = commaDelimitedErrorCodes.Split(","c)
                    If Not (aryError Is Nothing) Then
                        ' If the cache has never been loaded, this is Nothing and ContainsKey
                        ' throws, so the Catch returns Nothing.
                        Dim colErrorMapping As System.Collections.Generic.Dictionary(Of String, DraviVio.CommonEntities.Library.ErrorCodes.ErrorMapRecord) = System.Web.HttpContext.Current.Application("ERROR_CODE_MAPPING_COLLECTION")
                        ' One slot per code keeps each message at the position of its code.
                        ReDim aryListOfMessages(aryError.GetUpperBound(0))

                        For i As Integer = 0 To aryError.GetUpperBound(0)

                            If (colErrorMapping.ContainsKey(strDataSourceName & aryError(i).Trim)) Then
                                Dim IsInRecord As Boolean = True
                                ' IsInRecord is always True, so this tests whether the display
                                ' message is non-null. The order of preference is the display
                                ' message, then the source's own message, then the generic
                                ' apology. An empty string still counts as present.
                                If IsInRecord = Not (colErrorMapping(strDataSourceName & aryError(i).Trim).ccomDisplayMessage Is Nothing) Then
                                    aryListOfMessages(i) = colErrorMapping(strDataSourceName & aryError(i).Trim).ccomDisplayMessage
                                ElseIf IsInRecord = Not (colErrorMapping(strDataSourceName & aryError(i).Trim).dataSourceErrorMessage Is Nothing) Then
                                    aryListOfMessages(i) = colErrorMapping(strDataSourceName & aryError(i).Trim).dataSourceErrorMessage
                                Else
                                    aryListOfMessages(i) = "Sorry, we are unable to handle your request at this time."
                                End If
                            Else
                                ' The untrimmed code is recorded, then the full cache is reloaded
                                ' so that later requests can find the new row. This request still
                                ' gets the generic text for the code.
                                AddNewError(strDataSourceName, Nothing, aryError(i), strErrorMessage, Nothing, Nothing)
                                UpdateErrorMappingCollection()
                                aryListOfMessages(i) = "Sorry, we are unable to handle your request at this time."
                            End If
                        Next
                    End If
                End If
            End If
            If Not (aryListOfMessages Is Nothing) Then
                ' A single code returns its message as-is, which may be Nothing. For several
                ' codes, the non-null messages are joined with no separator, so "A" and "B" give
                ' "AB".
                If aryListOfMessages.GetUpperBound(0) = 0 Then
                    strMessages = aryListOfMessages(0)
                Else
                    For i As Integer = 0 To aryListOfMessages.GetUpperBound(0)
                        If Not (aryListOfMessages(i) Is Nothing) Then
                            ' strMessages starts as Nothing, and in VB Nothing & "A" yields "A",
                            ' so the first message needs no special case.
                            strMessages = strMessages & aryListOfMessages(i)
                        End If
                    Next
                End If
            End If

            Return strMessages
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the whole mapping table and builds a case-insensitive dictionary keyed by name and
    ''' code, then swaps it into application state. Exceptions propagate to the caller. A duplicate
    ''' key makes Add throw before the swap, so the previous cache stays in place; for example, rows
    ''' ("MemberServices","101") and ("MEMBERSERVICES","101") collide.
    ''' </summary>
    Public Sub UpdateErrorMappingCollection()
        Dim strSQLStatement As String = "SELECT * FROM Admin.ERROR_CODE_MAPPING"
        Me.CMD = Me.DB.GetSqlStringCommand(strSQLStatement)
        Dim dsDataSet As DataSet = Me.DB.ExecuteDataSet(Me.CMD)
        ' Disposing here is possible because the DataSet already holds the rows apart from the
        ' command.
        Me.CMD.Dispose()
        ' OrdinalIgnoreCase is what lets lookups match regardless of the case of the name or code.
        Dim colErrorMapping As System.Collections.Generic.Dictionary(Of String, DraviVio.CommonEntities.Library.ErrorCodes.ErrorMapRecord) = New System.Collections.Generic.Dictionary(Of String, DraviVio.CommonEntities.Library.ErrorCodes.ErrorMapRecord)(StringComparer.OrdinalIgnoreCase)
        Dim errorRecord As DraviVio.CommonEntities.Library.ErrorCodes.ErrorMapRecord
        For Each drRow As DataRow In dsDataSet.Tables(0).Rows
            errorRecord = New DraviVio.CommonEntities.Library.ErrorCodes.ErrorMapRecord()
            ' Columns holding DBNull leave the record's field at its default value.
            If Not (drRow("ID") Is DBNull.Value) Then
                If Not (drRow("ID") Is Nothing) Then
                    errorRecord.DB_ID = drRow("ID")
                End If
            End If
            If Not drRow("DATA_SOURCE_NAME") Is DBNull.Value Then
                If Not (drRow("DATA_SOURCE_NAME") Is Nothing) Then
                    errorRecord.dataSourceName = drRow("DATA_SOURCE_NAME")
                End If
            End If
            If Not drRow("DATA_SOURCE_LOCATION") Is DBNull.Value Then
                If Not (drRow("DATA_SOURCE_LOCATION") Is Nothing) Then
                    errorRecord.dataSourceLocation = drRow("DATA_SOURCE_LOCATION")
                End If
            End If
            If Not drRow("DATA_SOURCE_ERROR_CODE") Is DBNull.Value Then
                If Not (drRow("DATA_SOURCE_ERROR_CODE") Is Nothing) Then
                    errorRecord.dataSourceErrorCode = drRow("DATA_SOURCE_ERROR_CODE")
                End If
            End If
            If Not drRow("DATA_SOURCE_ERROR_MESSAGE") Is DBNull.Value Then
                If Not (drRow("DATA_SOURCE_ERROR_MESSAGE") Is Nothing) Then
                    errorRecord.dataSourceErrorMessage = drRow("DATA_SOURCE_ERROR_MESSAGE")
                End If
            End If
            If Not drRow("CCOM_RELATED_ERROR_CODE") Is DBNull.Value Then
                If Not (drRow("CCOM_RELATED_ERROR_CODE") Is Nothing) Then
                    errorRecord.ccomRelatedErrorCode = drRow("CCOM_RELATED_ERROR_CODE")
                End If
            End If
            If Not drRow("CCOM_DISPLAY_MESSAGE") Is DBNull.Value Then
                If Not (drRow("CCOM_DISPLAY_MESSAGE") Is Nothing) Then
                    errorRecord.ccomDisplayMessage = drRow("CCOM_DISPLAY_MESSAGE")
                End If
            End If
            If Not drRow("CREATE_DATE") Is DBNull.Value Then
                If Not (drRow("CREATE_DATE") Is Nothing) Then
                    errorRecord.createDate = drRow("CREATE_DATE")
                End If
            End If

            ' Matches the key format of the lookup. A null name or code concatenates as "", so a
            ' row with no code is keyed by its name alone.
            colErrorMapping.Add(errorRecord.dataSourceName & errorRecord.dataSourceErrorCode, errorRecord)
        Next
        ' The dictionary is fully built before the swap, and the lock holds off other
        ' application-state writers between Remove and Add.
        System.Web.HttpContext.Current.Application.Lock()
        System.Web.HttpContext.Current.Application.Remove("ERROR_CODE_MAPPING_COLLECTION")
        System.Web.HttpContext.Current.Application.Add("ERROR_CODE_MAPPING_COLLECTION", colErrorMapping)
        System.Web.HttpContext.Current.Application.UnLock()
    End Sub
End Class
