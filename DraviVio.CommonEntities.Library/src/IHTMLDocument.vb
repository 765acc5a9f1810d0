''' <summary>
''' Writable HTML document body with an integer ID, keywords, summary and title.
''' </summary>
Public Interface IHTMLDocument
    Property HTML() As String
    Property ID() As Integer
    Property KeyWords() As String
    Property Summary() As String
    Property Title() As String

End Interface
