''' <summary>
''' Eight field display styles, from PlainText through Custom to None.
''' </summary>
Public Enum FieldDisplayStyle
    PlainText
    Image
    StarRating
    ProgressBar
    CheckButton
    RelativeDate
    Custom
    None
End Enum
