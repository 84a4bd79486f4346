' Holds search box settings and, when the search type is switched to AjaxDropDown, builds an HTML
' template for the dropdown results from the list page being searched. SearchPage must already be
' set before SearchType is assigned, because the setter reads it to find the page. Any other type,
' or a page that cannot be found, empties the template.
Imports System.ComponentModel

<Serializable>
Public Class SearchComponent


    Private stype As SearchType = SearchType.Page


    <Category("01. Search")>
    Public Property SearchType As SearchType
        Get
            Return stype
        End Get
        Set(value As SearchType)
            stype = value
            Dim pagepath = SearchPage
            ' A bare page name is taken to mean its list action, e.g. users becomes users/List,
            ' while users/search is looked up unchanged.
            If Not pagepath.Contains("/") Then
                pagepath &= "/List"
            End If
            Dim actionp = FormHome.GetActionPageByLink(pagepath)
            Dim template = ""
            If actionp IsNot Nothing Then
                If SearchType = EvvaNex.SearchType.AjaxDropDown Then
                    Dim listfields = actionp.ListFields
                    For Each cp In listfields
                        ' Each output list field adds one line that echoes that field from $data,
                        ' so a page with output fields id and name yields two div lines.
                        If cp.Output = True Then
                            Dim tpl = String.Format("<div><?php echo $data['{0}'] ?></div>", cp.FieldName) & vbCrLf
                            template &= tpl
                        End If
                    Next
                    Dim srctemplatez As String = CStr(FormHome.CodeViews("searchajaxtemplate"))
                    srctemplatez = FormHome.ReplacePseudoCode(srctemplatez, "pagename", SearchPage, False, False)
                    srctemplatez = FormHome.ReplacePseudoCode(srctemplatez, "primarykey", actionp.Table.PrimaryKey, False, False)
                    ' The pagepath placeholder is filled only for tables with a primary key,
                    ' pointing at the record's view action, e.g. users/view/$rec_id.
                    If actionp.Table.HasPrimaryKey Then
                        Dim lp = String.Format("{0}/view/$rec_id", SearchPage)
                        srctemplatez = FormHome.ReplacePseudoCode(srctemplatez, "pagepath", lp, False, False)
                    End If
                    srctemplatez = FormHome.ReplacePseudoCode(srctemplatez, "templates", template, False, False)
                    AjaxSearchTemplate = FormHome.IndentXML(srctemplatez)
                Else
                    AjaxSearchTemplate = ""
                End If
            Else
                AjaxSearchTemplate = ""
            End If
        End Set
    End Property


    <Category("01. Search"), Description("SearchPage"), TypeConverter(GetType(AllListActionPageList)), Browsable(False)>
    Public Property SearchPage As String = ""

    <Category("01. Search")>
    Public Property Placeholder As String = ""

    <Category("01. Search"), Description("Html Template use to display the search result. (Only when search type is AjaxDropdown)"), Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property AjaxSearchTemplate As String = ""

End Class
