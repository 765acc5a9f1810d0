' Six severity levels, Catastrophic 1 down to CanIgnore 6; every later name is an alias sharing
' one of them.
Namespace Enumerations
Public Enum ExceptionSeverity
    Catastrophic = 1
    Fatal = 2
    High = 3
    Medium = 4
    Low = 5
    CanIgnore = 6
    ''' <summary>
    ''' Aliases from here on, so Pager equals Catastrophic and Debug equals CanIgnore, and ToString
    ''' may return either name.
    ''' </summary>
    Pager = 1
    Critical = 2
    CriticalError = 2
    Severe = 2
    Failure = 2
    HighError = 3
    [Error] = 3
    Exception = 3
    Standard = 4
    Moderate = 4
    Normal = 4
    Warning = 5
    LowError = 5
    Handled = 6
    Informational = 6
    Major = 3
    Minor = 5
    Debug = 6
End Enum
End Namespace
