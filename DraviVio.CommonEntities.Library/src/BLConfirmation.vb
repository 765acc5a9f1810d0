''' <summary>
''' Immutable carrier of a confirmation number and its message, read through IConfirmation; both
''' values are fixed by the constructor and have no setters.
''' </summary>
<Serializable()> _
Public Class BLConfirmation
    Implements IConfirmation

#Region "Private Members"
    Private m_message As String
    Private m_number As String
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Takes the number first and the message second, so callers passing them positionally must
    ''' keep that order.
    ''' </summary>
    Public Sub New(ByVal number As String, ByVal message As String)
        m_message = message
        m_number = number
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property Message() As String Implements IConfirmation.Message
        Get
            Return m_message
        End Get
    End Property

    Public ReadOnly Property Number() As String Implements IConfirmation.Number
        Get
            Return m_number
        End Get
    End Property
#End Region

End Class
