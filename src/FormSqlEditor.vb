''' <summary>
''' Reusable SQL editing panel: the query in sqleditor_fctb and its parameters in SqlParamEditor.
''' The hosting form reads and writes both texts.
''' </summary>
Public Class FormSqlEditor

End Class
