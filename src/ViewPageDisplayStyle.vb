''' <summary>
''' Tabular is 0, the value of an unset field.
''' </summary>
Public Enum ViewPageDisplayStyle
    Tabular
    Custom
End Enum
