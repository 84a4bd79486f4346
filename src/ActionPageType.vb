''' <summary>
''' Names five page kinds: List, View, Edit, Add and Delete, numbered from zero.
''' </summary>
Public Enum ActionPageType
    List
    View
    Edit
    Add
    Delete
End Enum
