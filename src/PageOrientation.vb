''' <summary>
''' Two page orientations: Portrait is zero and Landscape is one.
''' </summary>
Public Enum PageOrientation
    Portrait
    Landscape
End Enum
