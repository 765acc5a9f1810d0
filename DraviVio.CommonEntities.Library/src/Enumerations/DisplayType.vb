' Control kinds for showing a choice: radio button, check box or drop-down.
Namespace Enumerations
Public Enum DisplayType
    RadioButton = 1
    CheckBox = 2
    DropDown = 3
End Enum
End Namespace
