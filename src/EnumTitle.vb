''' <summary>
''' Two titles stored as Integer: King is zero, Sir is one.
''' </summary>
Public Enum EnumTitle As Integer
    King = 0
    Sir = 1
End Enum
