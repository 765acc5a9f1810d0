' Tells FAQ from featured articles; IArticleIndex.Type holds one of these.
Namespace Enumerations
Public Enum ArticleType
    FAQ = 1
    Featured = 2
End Enum
End Namespace
