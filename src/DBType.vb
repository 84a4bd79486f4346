''' <summary>
''' Names four database engines with explicit codes zero to three.
''' </summary>
Public Enum DBType
    MYSQL = 0
    MSSQL = 1
    SQLITE = 2
    POSTGRES = 3
End Enum
