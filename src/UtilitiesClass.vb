''' <summary>
''' These classes are string type converters that supply drop-down suggestions to designers such as
''' a property grid. Three build their lists fresh on each call from FormHome.ActiveTables, keeping
''' only tables with GeneratePage set and walking their ActionPages; UtilitiesClassList returns a
''' fixed list. GetStandardValuesExclusive decides whether typed text outside the list is accepted:
''' True restricts the value to the list, False allows free entry.
''' </summary>
Public Class AddActionPageListConverter
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim lst As New Collection
        ' The empty entry comes first so the property can be cleared, because values outside this
        ' list are rejected.
        lst.Add("")
        For Each tbl In FormHome.ActiveTables.FindAll(Function(d As DBTable) d.GeneratePage)
            ' Page types are matched case-insensitively through ToLower. The code is fully
            ' lowercased, e.g. table "Orders" with page "AddNew" gives "orders/addnew".
            For Each p In tbl.ActionPages.FindAll(Function(d As ActionPage) d.Type.ToLower = "add")
                Dim pageCode As String = tbl.Name.ToLower & "/" & p.Name.ToLower
                lst.Add(pageCode)
            Next
        Next
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(lst)
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class LinkActionList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim lst As New Collection
        ' Link action types come first, followed by an empty entry and then the page paths.
        For Each it In FormHome.LinkActionTypeList
            lst.Add(it)
        Next
        lst.Add("")
        For Each tbl In FormHome.ActiveTables
            If tbl.GeneratePage Then
                For Each it In tbl.ActionPages
                    ' Both list and add pages qualify here, unlike the other converters, which
                    ' take only one type.
                    If it.Type.ToLower = "list" Or it.Type.ToLower = "add" Then
                        ' A page named "list" keeps the table name's original case, e.g.
                        ' "/Orders/list", while other pages are fully lowercased, e.g.
                        ' "/orders/new".
                        If it.Name.ToLower = "list" Then
                            lst.Add("/" & tbl.Name & "/list")
                        Else
                            lst.Add("/" & tbl.Name.ToLower & "/" & it.Name.ToLower)
                        End If
                    End If
                Next
            End If
        Next
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(lst)
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        ' False lets the user type a link that is not among the suggestions.
        Return False
    End Function
End Class


Public Class AllListActionPageList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim lst As New Collection
        For Each tbl In FormHome.ActiveTables
            If tbl.GeneratePage Then
                For Each it In tbl.ActionPages
                    If it.Type.ToLower = "list" Then
                        ' A page named "list" yields the bare table name with its case unchanged,
                        ' e.g. "Orders". Others become "orders/archive". No empty entry is added,
                        ' so under the exclusive rule a value cannot be cleared from the list.
                        If it.Name.ToLower = "list" Then
                            lst.Add(tbl.Name)
                        Else
                            lst.Add(tbl.Name.ToLower & "/" & it.Name.ToLower)
                        End If
                    End If
                Next
            End If
        Next
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(lst)
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class

Public Class UtilitiesClassList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' These suggestions are fixed. Because the list is not exclusive, any other text is also
        ' accepted.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"my-1", "my-3", "my-4", "my-5", "py-1", "py-3", "py-4", "py-5", "border-top", "border-bottom"})
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class
