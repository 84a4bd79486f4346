''' <summary>
''' Left is pinned to 0; the others follow as 1, 2 and 3.
''' </summary>
Public Enum TextAlignment
    Left = 0
    Center
    Right
    Justified
End Enum
