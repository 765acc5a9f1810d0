''' <summary>
''' Value-type record of one folder: ID, name, and ParentID.
''' </summary>
Public Structure CachedFolder
    Public ID As Integer
    Public Name As String
    Public ParentID As Integer
End Structure
