''' <summary>
''' The data view pages of the active table: the custom ("custom" type) pages with their SQL, as
''' managed by FormCreateActionView, whose Load handler still carries this form's name.
''' </summary>
Public Class FormCreateDataView
End Class
