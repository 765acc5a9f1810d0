''' <summary>
''' IAddress
''' </summary>
''' <remarks>Common Entities Withing all application
''' </remarks>
Public Interface IAddress
    Property Street1() As String
    Property Street2() As String
    Property City() As String
    Property State() As String
    ''' <summary>
    ''' Zip is a string, so leading zeros and ZIP+4 forms are kept.
    ''' </summary>
    Property Zip() As String
    Property Zip4() As String
End Interface
