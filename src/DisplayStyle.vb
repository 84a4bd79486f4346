''' <summary>
''' Three display styles: Block, Inline and None, numbered from zero.
''' </summary>
Public Enum DisplayStyle
    Block
    Inline
    None
End Enum
