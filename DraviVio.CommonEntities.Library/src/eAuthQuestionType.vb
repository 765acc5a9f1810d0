''' <summary>
''' Question kinds 0 to 3; Custom takes 1 implicitly, following Standard's zero.
''' </summary>
Public Enum eAuthQuestionType
    Standard = 0
    Custom
    CustomerFieldName = 2
    SubscriberAnswer = 3
End Enum
