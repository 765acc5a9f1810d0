''' <summary>
''' Defines the objects that carry support content between layers. They cover a request that adds a
''' rating and comment to a document, HTML documents and document folders shaped after the columns
''' listed in their comments, and a response that returns related documents in an untyped list.
''' Every class only stores values through properties. None validates input or reads a data source
''' itself.
''' </summary>
Public Class EntitySupport


#Region "Requests and Responses"

    ''' <summary>
    ''' Request to attach feedback to one document, identified by DocumentID. CreatedBy travels
    ''' alongside the four listed columns.
    ''' </summary>
    <Serializable()> _
    Public Class AddDocumentCommentsRequest
        Inherits ProviderRequests
        Implements IProviderParameters

        '[DocumentID] ,
        '[Helpful] ,
        '[Rating] ,
        '[Comments]

        Private _DocumentID As Integer
        Private _Helpful As Boolean
        ''' <summary>
        ''' Any Integer is accepted and no scale is enforced here, so range checks belong before
        ''' this request is built or where it is consumed.
        ''' </summary>
        Private _Rating As Integer
        Private _Comments As String
        Private _CreatedBy As String

        Public Property DocumentID() As Integer
            Get
                Return _DocumentID
            End Get
            Set(ByVal value As Integer)
                _DocumentID = value
            End Set
        End Property
        Public Property Helpful() As Boolean
            Get
                Return _Helpful
            End Get
            Set(ByVal value As Boolean)
                _Helpful = value
            End Set
        End Property
        Public Property Rating() As Integer
            Get
                Return _Rating
            End Get
            Set(ByVal value As Integer)
                _Rating = value
            End Set
        End Property
        Public Property Comments() As String
            Get
                Return _Comments
            End Get
            Set(ByVal value As String)
                _Comments = value
            End Set
        End Property
        Public Property CreatedBy() As String
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As String)
                _CreatedBy = value
            End Set
        End Property
    End Class


#End Region

#Region "Entity Definitions"

    ''' <summary>
    ''' Although it describes a document, it derives from ProviderRequests and implements
    ''' IProviderParameters, so the same object can be passed as provider input.
    ''' </summary>
    <Serializable()> _
    Public Class HTMLDocument
        Inherits ProviderRequests
        Implements IProviderParameters


        '[HTML] [nvarchar](max) NULL,
        '[ID] [int] IDENTITY(1,1) NOT NULL,
        '[KeyWords] [nvarchar](300) NULL,
        '[Summary] [nvarchar](1000) NULL,
        '[Title] [nvarchar](250) NULL
        '[Date] [datetime] NULL CONSTRAINT [DF_Htmldocument_Date]  DEFAULT (getdate()),
        Private _HTML As String
        Private _ID As Integer
        ''' <summary>
        ''' The setters take strings of any length. The column sizes in the comment above are not
        ''' checked in this class.
        ''' </summary>
        Private _KeyWords As String
        Private _Summary As String
        Private _Title As String

        Public Property HTML() As String
            Get
                Return _HTML
            End Get
            Set(ByVal value As String)
                _HTML = value
            End Set
        End Property
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(ByVal value As Integer)
                _ID = value
            End Set
        End Property
        Public Property KeyWords() As String
            Get
                Return _KeyWords
            End Get
            Set(ByVal value As String)
                _KeyWords = value
            End Set
        End Property
        Public Property Summary() As String
            Get
                Return _Summary
            End Get
            Set(ByVal value As String)
                _Summary = value
            End Set
        End Property
        Public Property Title() As String
            Get
                Return _Title
            End Get
            Set(ByVal value As String)
                _Title = value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' A folder node that points to its parent through ParentFolderID. NumberOfChildren is a stored
    ''' value, not counted from any collection here.
    ''' </summary>
    <Serializable()> _
    Public Class DocumentFolder
        Inherits ProviderRequests
        Implements IProviderParameters


        '[ID]
        '[NumberOfChildren]
        '[Name]
        '[ParentFolderID]
        Private _ID As Integer
        Private _NumberOfChildren As Integer
        Private _Name As String
        Private _ParentFolderID As Integer

        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(ByVal value As Integer)
                _ID = value
            End Set
        End Property
        Public Property NumberOfChildren() As Integer
            Get
                Return _NumberOfChildren
            End Get
            Set(ByVal value As Integer)
                _NumberOfChildren = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property
        Public Property ParentFolderID() As Integer
            Get
                Return _ParentFolderID
            End Get
            Set(ByVal value As Integer)
                _ParentFolderID = value
            End Set
        End Property
    End Class

#End Region

    ''' <summary>
    ''' Implements IProviderResults directly instead of inheriting ProviderResults like the other
    ''' response types shown.
    ''' </summary>
    <Serializable()> _
    Public Class GetRelatedDocumentsResponse
        Implements IProviderResults

        ''' <summary>
        ''' ArrayList is untyped, so its elements may be of any type and readers must cast each one.
        ''' It is Nothing until assigned.
        ''' </summary>
        Private _Result As ArrayList
        ''' <summary>
        ''' A property with no access modifier is Public by default inside a class.
        ''' </summary>
        Property Result() As ArrayList
            Set(ByVal Value As ArrayList)
                _Result = Value
            End Set
            Get
                Return _Result
            End Get
        End Property
    End Class

End Class
