''' <summary>
''' Wraps a list of menu entries under a key; IsProjectMenu and Include both default to true, and
''' the constructor stores the list reference it is given.
''' </summary>
<Serializable>
Public Class ProjectMenuObject
    Public Property Key As String
    Public Property MenuList As List(Of ProjectMenu)
    Public Property IsProjectMenu As Boolean = True
    Public Property Include As Boolean = True
    Public Sub New(ByVal key As String, ByVal menu As List(Of ProjectMenu), Optional ByVal incl As Boolean = True)
        Me.Key = key
        Me.MenuList = menu
        Me.Include = incl
    End Sub
End Class
