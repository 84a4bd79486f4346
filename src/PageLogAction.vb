''' <summary>
''' Per-page action flags for a named page: List starts off, while View, Edit, Add and Delete start
''' on.
''' </summary>
<Serializable>
Public Class PageLogAction
    Public Property Name As String = ""
    Public Property List As Boolean = False
    Public Property View As Boolean = True
    Public Property Edit As Boolean = True
    Public Property Add As Boolean = True
    Public Property Delete As Boolean = True
    Sub New(ByVal PageName As String)
        Name = PageName
    End Sub
End Class
