''' <summary>
''' Serializable status record returned by a provider call. The Exception flag says whether the call
''' failed, and ExceptionMessage, ExceptionStackTrace and DraviVio_Friendly_Messages carry the
''' details. The flag starts as False and the strings as Nothing, and nothing here keeps them
''' consistent with each other.
''' </summary>
<Serializable()> Public Class ProviderResults

#Region "Public Properties"
    Private m_exception As Boolean
    ''' <summary>
    ''' A Boolean flag only; the exception object itself is not stored, just its message and stack
    ''' trace as strings.
    ''' </summary>
    Public Property Exception() As Boolean
        Get
            Return m_exception
        End Get
        Set(ByVal value As Boolean)
            m_exception = value
        End Set
    End Property

    Private m_message As String
    Public Property ExceptionMessage() As String
        Get
            Return m_message
        End Get
        Set(ByVal value As String)
            m_message = value
        End Set
    End Property

    Private m_stackTrace As String
    Public Property ExceptionStackTrace() As String
        Get
            Return m_stackTrace
        End Get
        Set(ByVal value As String)
            m_stackTrace = value
        End Set
    End Property

    Private m_DraviVioFriendlyMessages As String
    Public Property DraviVio_Friendly_Messages() As String
        Get
            Return m_DraviVioFriendlyMessages
        End Get
        Set(ByVal Value As String)
            m_DraviVioFriendlyMessages = Value
        End Set
    End Property


#End Region
End Class
