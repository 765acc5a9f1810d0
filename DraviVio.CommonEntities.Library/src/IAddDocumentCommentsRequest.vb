''' <summary>
''' One document comment, matching SiteClient.AddDocumentComments's five parameters.
''' </summary>
Public Interface IAddDocumentCommentsRequest
    Property DocumentID() As Integer
    Property Helpful() As Boolean
    Property Rating() As Integer
    Property Comments() As String
    Property CreatedBy() As String
End Interface
