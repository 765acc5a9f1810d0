Option Strict On

''' <summary>
''' Maps errors reported by a named data source to a message list returned as a string.
''' </summary>
Public Interface IErrorMappingProvider
    ''' <summary>
    ''' aryErrorList is typed Object, so any collection compiles here.
    ''' </summary>
    Function GetErrorMessageList(ByVal strDataSourceName As String, ByVal aryErrorList As Object, ByVal strErrorMessage As String) As String
End Interface
