Namespace Enumerations
''' <summary>
''' Powers of two, so Text Or Number is 6; Selection and Number are swapped relative to
''' WELRAVIOFeatureType.
''' </summary>
Public Enum InputType
    Selection = 1
    Number = 2
    Text = 4
    Other = 8
    One = 1
    [Single] = 1
    UpDown = 2
    Numeric = 2
    TextBox = 4
    Input = 4
    Slider = 16
End Enum
End Namespace
