''' <summary>
''' Two list page styles: a tabular list or a grid.
''' </summary>
Public Enum ListPageDisplayStyle
    TabularList
    Grid
End Enum
