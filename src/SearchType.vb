''' <summary>
''' Page is 0, so an unset SearchType means Page.
''' </summary>
Public Enum SearchType
    Page
    AjaxDropDown
    AjaxPage
End Enum
