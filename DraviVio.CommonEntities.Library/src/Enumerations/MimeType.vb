' Content kinds with PDF at zero, so an unset MimeType reads as PDF.
Namespace Enumerations
Public Enum MimeType
    PDF = 0
    TXT = 1
    DOC = 2
    SUPPORT_ARTICLE_FROM_DB = 3
    CONTENT_ARTICLE_FROM_DB = 4
    bing = 5
    powerpoint = 6
    word = 7
    xls = 8
End Enum

End Namespace
