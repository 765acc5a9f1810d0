' Numbers article categories one to four; IArticleFolder and IArticleIndex both expose it.
Namespace Enumerations
Public Enum ArticleCategory
    Cable = 1
    HSD = 2
    Telephone = 3
    Account = 4
End Enum
End Namespace
