' Supplies drop-down pick-lists to a property grid through StringConverter subclasses, each
' overriding the same three methods. GetStandardValuesSupported turns the drop-down on,
' GetStandardValues builds its entries, and GetStandardValuesExclusive decides whether typed
' values outside the list are accepted. Apart from the fixed background list, entries are read
' when the drop-down opens from shared state on FormHome: ActiveTables, ActTable, ActActionPage,
' ActActionFormField or the page tied to the current button link or design page. That state must
' be set before the grid asks for values. Many lists begin with an empty string so the property
' can be cleared.
Imports System.ComponentModel

''' <summary>
''' Offers a fixed list of nine background style class names in a set order.
''' </summary>
Public Class BGStyleList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New ArrayList
        CustomStringList.Add("bg-light")
        CustomStringList.Add("bg-white")
        CustomStringList.Add("bg-dark")
        CustomStringList.Add("bg-primary")
        CustomStringList.Add("bg-secondary")
        CustomStringList.Add("bg-info")
        CustomStringList.Add("bg-success")
        CustomStringList.Add("bg-danger")
        CustomStringList.Add("bg-warning")
        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    ''' <summary>
    ''' False lets the user type a style name that is not in the list, such as a custom class.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class

''' <summary>
''' Lists only the add and edit pages of tables marked GeneratePage, as lowercase "table/page"
''' paths, and accepts nothing else.
''' </summary>
Public Class AllFormPageList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        ' The leading blank entry is the only way to clear the value, since the list is exclusive.
        CustomStringList.Add("")
        For Each dbt In FormHome.ActiveTables
            If dbt.GeneratePage Then
                For Each ap In dbt.ActionPages
                    ' Types are compared in lowercase, so "Add" and "EDIT" both match. A table
                    ' "Customer" with an add page "NewCustomer" gives "customer/newcustomer".
                    If ap.Type.ToLower = "add" Or ap.Type.ToLower = "edit" Then CustomStringList.Add(dbt.Name.ToLower & "/" & ap.Name.ToLower)
                Next
            End If
        Next
        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Same path format as AllFormPageList, but takes every page type except delete and allows free
''' text.
''' </summary>
Public Class AllActionPageList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        CustomStringList.Add("")
        For Each dbt In FormHome.ActiveTables
            If dbt.GeneratePage Then
                For Each ap In dbt.ActionPages
                    ' A list page "Browse" on table "Orders" yields "orders/browse", while a page
                    ' whose type is "Delete" is skipped.
                    If Not ap.Type.ToLower = "delete" Then CustomStringList.Add(dbt.Name.ToLower & "/" & ap.Name.ToLower)
                Next
            End If
        Next
        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class

''' <summary>
''' Lists every active table except those whose type is customview, with no GeneratePage filter.
''' </summary>
Public Class AllDBTableList

    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        CustomStringList.Add("")
        For Each dbt In FormHome.ActiveTables
            ' Names keep their original case here, unlike the lowercased page paths above.
            If Not dbt.Type.ToLower = "customview" Then CustomStringList.Add(dbt.Name)
        Next
        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Lists the form fields of the active action page that are flagged for the add page.
''' </summary>
Public Class AddActionPageFormFieldListConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection

        ' There is no leading blank entry, so with an exclusive list the value cannot be set back
        ' to empty from the drop-down.
        For Each aff In FormHome.ActActionPage.FormFields.FindAll(Function(d) d.AddPage)
            CustomStringList.Add(aff.FieldName)
        Next

        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Lists the fields of the table named by the active form field's LookUpTable.
''' </summary>
Public Class AllDBTableLookFieldList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        Dim ptbl = FormHome.ActActionFormField.LookUpTable
        ' With no lookup table set, the collection stays empty and the drop-down shows no entries.
        If Not ptbl = "" Then
            CustomStringList.Add("")
            ' Takes the first active table whose name equals the lookup name and adds all of its
            ' fields in stored order.
            For Each ff In FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = ptbl).Fields
                CustomStringList.Add(ff.FieldName)
            Next
        End If
        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' The lookup table only gates the list; the entries come from the current table's own add page,
''' not from the lookup table.
''' </summary>
Public Class AllDBTableDependentLookFieldList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        Dim ptbl = FormHome.ActActionFormField.LookUpTable
        If Not ptbl = "" Then
            CustomStringList.Add("")
            ' Uses the first action page of type add on ActTable and keeps fields shown on either
            ' the add or the edit page.
            Dim ap = FormHome.ActTable.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add")
            For Each ff In ap.FormFields
                If ff.AddPage Or ff.EditPage Then CustomStringList.Add(ff.FieldName)
            Next
        End If
        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Builds display expressions of the form $data['field'] from the output fields of the active list
''' or view page.
''' </summary>
Public Class MasterDetailDisplayTextList
    Inherits StringConverter

    ' Method to tell the Properties Grid that our converter does (or
    ' doesn't) support the pick-list of standard values
    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ' Method to return the pick-list of standard values to the property grid
    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection

        ' acquire the values you wish to display in the pick-list
        If FormHome.ActActionPage.Type.ToLower = "list" Then
            ' Only fields with Output set are offered; a field "title" becomes $data['title'].
            For Each flf In FormHome.ActActionPage.ListFields.Where(Function(d) d.Output) : CustomStringList.Add(String.Format("$data['{0}']", flf.FieldName)) : Next
        ElseIf FormHome.ActActionPage.Type.ToLower = "view" Then
            ' Any page type other than list or view leaves the collection empty.
            For Each ff In FormHome.ActActionPage.ViewFields.Where(Function(d) d.Output) : CustomStringList.Add(String.Format("$data['{0}']", ff.FieldName)) : Next
        End If

        Return New TypeConverter.StandardValuesCollection(CustomStringList)

    End Function

    ' Method to determine whether the pick-list can contain values other
    ' than those in the pick-list.
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Lists the lowercase field names of the page reached by the button link currently being edited,
''' and accepts typed values.
''' </summary>
Public Class CurrentPageFieldsList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        CustomStringList.Add("")

        Dim lcfl As New List(Of String)
        ' The page is found by resolving FormHome.CurrentButtonLinkInDesignPage, so that link must
        ' already be set.
        Dim ap = FormHome.GetActionPageByLink(FormHome.CurrentButtonLinkInDesignPage)
        If ap.Type.ToLower = "list" Then
            For Each flf In ap.ListFields : lcfl.Add(flf.FieldName.ToLower) : Next
        ElseIf ap.Type.ToLower = "view" Then
            For Each ff In ap.ViewFields : lcfl.Add(ff.FieldName.ToLower) : Next
        Else
            ' Every type other than list or view, including add, edit and delete, falls through to
            ' FormFields.
            For Each ff In ap.FormFields : lcfl.Add(ff.FieldName.ToLower) : Next
        End If
        ' Names are gathered in lcfl first and then copied after the blank entry, keeping their
        ' order.
        For Each itm In lcfl
            CustomStringList.Add(itm)
        Next

        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class

''' <summary>
''' Same as CurrentPageFieldsList, but reads the page currently open in the designer.
''' </summary>
Public Class CurrentDesignPageFieldsList
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim CustomStringList As New Collection
        CustomStringList.Add("")

        Dim lcfl As New List(Of String)
        Dim ap = FormHome.GetCurrentDesignPage()
        If ap.Type.ToLower = "list" Then
            For Each flf In ap.ListFields : lcfl.Add(flf.FieldName.ToLower) : Next
        ElseIf ap.Type.ToLower = "add" Or ap.Type.ToLower = "edit" Then
            For Each ff In ap.FormFields : lcfl.Add(ff.FieldName.ToLower) : Next
        ElseIf ap.Type.ToLower = "view" Then
            For Each ff In ap.ViewFields : lcfl.Add(ff.FieldName.ToLower) : Next
        End If

        For Each itm In lcfl
            CustomStringList.Add(itm)
        Next

        Return New TypeConverter.StandardValuesCollection(CustomStringList)
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        ' Non-exclusive, so a field name not on the page can still be typed.
        Return False
    End Function

End Class
