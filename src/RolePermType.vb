''' <summary>
''' Three role permission kinds: None, Statics and Dynamic, from zero.
''' </summary>
Public Enum RolePermType
    None
    Statics
    Dynamic
End Enum
