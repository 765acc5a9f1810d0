Namespace Enumerations
''' <summary>
''' Status a new content version is written with (passed as the version's creating user ID).
''' </summary>
Public Enum ContentStatus
    Editing = 1
End Enum
End Namespace
