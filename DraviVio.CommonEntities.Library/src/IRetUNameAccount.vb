''' <summary>
''' Account number and ZIP code paired with a user name and secret question, all strings.
''' </summary>
Public Interface IRetUNameAccount


    Property AccountNumber() As String
    Property ZipCode() As String


    Property UserName() As String


    Property SecretQuestion() As String

End Interface
