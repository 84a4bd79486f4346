''' <summary>
''' The HAVING clause of the list page (ActionPageTableListTemplate.Having), without the keyword.
''' It may use the page's list fields, aggregate aliases included. The dialog is the WHERE one.
''' </summary>
Public Class FormEditHavingFields
    Inherits FormEditFilterFields

    Public Sub New()
        MyBase.New()
        LabelTitle.Text = "Sql Having statement of the list page, e.g. sum_of_product > 20 (double-click a field to insert it)"
        Text = "Having"
    End Sub

    Protected Overrides Function ListedFields() As IEnumerable(Of String)
        Return FormHome.ActActionPage.ListFields.Select(Function(item) item.FieldName)
    End Function
End Class
