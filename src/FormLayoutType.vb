''' <summary>
''' Six form layouts, with and without labels, plus dynamic table rows.
''' </summary>
Public Enum FormLayoutType
    Horizontal
    Vertical
    VerticalNoLabel
    Inline
    InlineNoLabel
    DynamicTableRow
End Enum
