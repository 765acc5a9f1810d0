''' <summary>
''' Wraps a writable list of search results under the property results.
''' </summary>
Public Interface ISearchResultCollection
    Property results() As List(Of DraviVio.CommonEntities.Library.ISearchResult)

End Interface
