''' <summary>
''' Holds ErrorMapRecord, a serializable row that ties an error as reported by a data source to a
''' second code and a display message. The data-source side is given by name, location, code and
''' message, and the row also keeps a database ID and a creation date. The outer class has no
''' members of its own and only contains the record type. All codes are strings, so non-numeric
''' codes fit.
''' </summary>
<Serializable()> _
Public Class ErrorCodes
    ''' <summary>
    ''' Each record is a plain property bag with no lookup logic. Matching a data-source code to its
    ''' display message is done by whoever holds a set of these records.
    ''' </summary>
    <Serializable()> _
    Public Class ErrorMapRecord

        Private m_DB_ID As Integer
        Public Property DB_ID() As Integer
            Get
                Return m_DB_ID
            End Get
            Set(ByVal Value As Integer)
                m_DB_ID = Value
            End Set
        End Property

        Private m_dataSourceName As String
        Public Property dataSourceName() As String
            Get
                Return m_dataSourceName
            End Get
            Set(ByVal Value As String)
                m_dataSourceName = Value
            End Set
        End Property

        Private m_dataSourceLocation As String
        Public Property dataSourceLocation() As String
            Get
                Return m_dataSourceLocation
            End Get
            Set(ByVal Value As String)
                m_dataSourceLocation = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String, so codes with leading zeros or letters survive unchanged.
        ''' </summary>
        Private m_dataSourceErrorCode As String
        Public Property dataSourceErrorCode() As String
            Get
                Return m_dataSourceErrorCode
            End Get
            Set(ByVal Value As String)
                m_dataSourceErrorCode = Value
            End Set
        End Property

        Private m_dataSourceErrorMessage As String
        Public Property dataSourceErrorMessage() As String
            Get
                Return m_dataSourceErrorMessage
            End Get
            Set(ByVal Value As String)
                m_dataSourceErrorMessage = Value
            End Set
        End Property

        Private m_ccomRelatedErrorCode As String
        Public Property ccomRelatedErrorCode() As String
            Get
                Return m_ccomRelatedErrorCode
            End Get
            Set(ByVal Value As String)
                m_ccomRelatedErrorCode = Value
            End Set
        End Property

        Private m_ccomDisplayMessage As String
        Public Property ccomDisplayMessage() As String
            Get
                Return m_ccomDisplayMessage
            End Get
            Set(ByVal Value As String)
                m_ccomDisplayMessage = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds Date's default value until a caller sets it.
        ''' </summary>
        Private m_createDate As Date
        Public Property createDate() As Date
            Get
                Return m_createDate
            End Get
            Set(ByVal Value As Date)
                m_createDate = Value
            End Set
        End Property

    End Class

End Class
