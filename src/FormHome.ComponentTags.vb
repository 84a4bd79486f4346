' Builds the option and attribute markup for generated form fields by filling placeholders in text
' templates from CodeViews and CodeActions. BuildDataComponentTag reads a field's option source (a
' JSON array, plain lines or a SQL query) and chooses either literal option tags, a menu loop over
' a registered list, or a generated query function with a search or lookup path. The smaller
' helpers set single attributes, control names and wrapper classes, or add API filters to shared
' lists. Each markup helper rewrites the string it is given ByRef, so callers pass one string
' through successive calls.
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json

Partial Public Class FormHome
    Inherits Form

    Private components As System.ComponentModel.IContainer

#Region "Component Functions"
    ''' <summary>
    ''' Fills the datasource placeholder in FieldControl, along with the related path, endpoint and
    ''' function-name placeholders, depending on what SqlQuery holds; the caller's FieldControl is
    ''' changed in place.
    ''' </summary>
    Public Sub BuildDataComponentTag(ByRef FieldControl As String, SqlQuery As String, FieldName As String, PageTableName As String, ControlType As String,
                                     Optional Icon As String = "")
        'lookupchoices go here
        Dim SqlTrim As String = SqlQuery.Trim

        ' Text counts as a static list when it is a bracketed JSON array or when IsSqlQuery
        ' rejects it. With a field name the list goes into a menu loop template; without one it is
        ' expanded into literal option tags here.
        If (SqlTrim.StartsWith("[") And SqlTrim.EndsWith("]")) Or Not IsSqlQuery(SqlTrim) Then ' its an array or null
            If Not FieldName = "" Then
                Dim CComp As String = ""
                If ControlType = "select" Then
                    CComp = CodeViews("selectoptionlooparrayadd")
                ElseIf ControlType = "checkbox" Or ControlType = "radio" Then
                    CComp = CodeViews("checkoptionlooparrayadd")
                ElseIf ControlType = "dropdownmenu" Or ControlType = "navmenu" Then
                    CComp = CodeViews("dropdownmenuoptionlooparrayadd")
                End If
                ' If ControlType matches none of the types above, CComp is still empty when the
                ' placeholders are filled.
                CComp = ReplacePseudoCode(CComp, "optiontag", CodeViews("option" + ControlType))

                ' The raw list text is registered under the field name, and the menu name that
                ' comes back fills the menuname placeholder.
                Dim MenuName = AddToAppMenusList(FieldName, SqlTrim)
                CComp = ReplacePseudoCode(CComp, "menuname", MenuName)
                CComp = ReplacePseudoCode(CComp, "fieldname", FieldName.SanitizeStringVariable("_"))
                CComp = ReplacePseudoCode(CComp, "tablename", PageTableName.SanitizeStringVariable("_"))
                CComp = ReplacePseudoCode(CComp, "icon", Icon)

                FieldControl = ReplacePseudoCode(FieldControl, "datasource", CComp)

            Else
                Dim AllOptionList As Object
                Dim optionArr As List(Of String)
                If (SqlTrim.StartsWith("[") And SqlTrim.EndsWith("]")) Then
                    AllOptionList = JsonConvert.DeserializeObject(SqlTrim)
                Else
                    ' The text is split on line feeds only, so each line is one choice; a carriage
                    ' return left over from CRLF text is removed by the Trim below.
                    optionArr = SqlTrim.Split(Chr(10)).ToList
                    AllOptionList = optionArr
                End If
                Dim value As String = ""
                Dim label As String = ""
                Dim idx As Integer = 0
                Dim optiontags = ""
                Dim inputOptions As New List(Of Object)


                For Each choice In AllOptionList
                    Dim OptionTag As String = CodeViews("staticoption" + ControlType)
                    idx += 1

                    value = choice.ToString.Trim
                    label = value

                    ' For a choice such as "1:Yes", the value is "1" and the label is "Yes"; "a:"
                    ' gives value and label "a", and ":Yes" gives value and label "Yes".
                    If value.Contains(":") Then 'explicit value
                        ' Only the first two parts are used, so "a:b:c" gives value "a" and label
                        ' "b".
                        Dim optionhtmlarr = value.Split(":")
                        label = optionhtmlarr(1)
                        value = optionhtmlarr(0)
                        If value <> "" And label = "" Then label = value
                        If value = "" And label <> "" Then value = label

                        inputOptions.Add(New LabelValue(label, value, ""))

                        OptionTag = ReplacePseudoCode(OptionTag, "value", value)
                        OptionTag = ReplacePseudoCode(OptionTag, "optionvalue", value)
                        OptionTag = ReplacePseudoCode(OptionTag, "optionlabel", label)

                        optiontags += OptionTag
                    Else
                        ' A choice with no colon uses the same trimmed text as both value and
                        ' label.
                        inputOptions.Add(value)
                        OptionTag = ReplacePseudoCode(OptionTag, "value", value)
                        OptionTag = ReplacePseudoCode(OptionTag, "optionvalue", value)
                        OptionTag = ReplacePseudoCode(OptionTag, "optionlabel", label)

                        optiontags += OptionTag
                    End If
                Next choice

                FieldControl = ReplacePseudoCode(FieldControl, "datasource", optiontags)
            End If

        ElseIf IsSqlQuery(SqlTrim) Then
            ' Sanitizing with an empty replacement, a table "users" and a field "role" give
            ' "users_role_option_list".
            Dim componentname As String = SanitizeStringVariable(PageTableName, "") + "_" + SanitizeStringVariable(FieldName, "") + "_option_list"
            Dim DatapathLookupVar As String = ""
            ' $search_text is checked before $lookup_. The search and lookup branches set a path
            ' prop but leave the datasource placeholder unfilled in this method.
            If SqlTrim.Contains("$search_text") Then
                SetVueComponentTagProp(FieldControl, "searchpath", "searchpath", "components/" + componentname)
            ElseIf SqlTrim.Contains("$lookup_") Then
                'get value of lookup var
                If Regex.IsMatch(SqlTrim, "lookup_([a-zA-Z0-9_-]+)") Then
                    ' Only the first match is used; for "... where id=$lookup_country",
                    ' LookupField is "country".
                    Dim LookupField As String = Regex.Match(SqlTrim, "lookup_([a-zA-Z0-9_-]+)").Value.Replace("lookup_", "")

                    ' The value is a JavaScript expression, because it is bound with the Vue
                    ' ":datapath" prefix, so the URL is rebuilt from the current data.country
                    ' value.
                    Dim dataUrl As String = "'components/" + componentname + "/' + data." + LookupField
                    DatapathLookupVar = "$lookup_" + LookupField

                    SetVueComponentTagProp(FieldControl, "datapath", ":datapath", dataUrl)
                Else
                    MsgBox("Error Parsing Sql Query" + FieldName + " Optionlist " + "Datasource")
                End If
            Else

                ' A query with no search or lookup variable gets the per-type custom option
                ' template, with a label entry added to each option.
                Dim StaticOptionCode As String = CodeViews("customoption" + ControlType + "add")
                StaticOptionCode = ReplacePseudoCode(StaticOptionCode, "displayfieldvalue", ", '__fieldnamelabel' => $label")
                StaticOptionCode = ReplacePseudoCode(StaticOptionCode, "fieldname", FieldName.SanitizeStringVariable("_"))
                StaticOptionCode = ReplacePseudoCode(StaticOptionCode, "tablename", PageTableName.SanitizeStringVariable("_"))
                StaticOptionCode = ReplacePseudoCode(StaticOptionCode, "icon", Icon)

                FieldControl = ReplacePseudoCode(FieldControl, "datasource", StaticOptionCode)
            End If
            ' Every SQL case registers a query function for this component; DatapathLookupVar
            ' stays empty unless the lookup branch set it.
            Dim optionlistfunctionname = AddComponentModelSqlQueryFunction(componentname, SqlQuery, DatapathLookupVar)
            FieldControl = ReplacePseudoCode(FieldControl, "optionlistfunctionname", optionlistfunctionname)
            If SqlTrim.Contains("$search_text") Then 'adds a property
                ' Searchable fields also point their data endpoint at the generated function and
                ' switch to the selectize-ajax class.
                SetVueComponentTagProp(FieldControl, "dataendpoint", "data-endpoint", "<?php print_link('api/json/" + optionlistfunctionname + "') ?>")
                FieldControl = ReplacePseudoCode(FieldControl, "selectizeclass", "selectize-ajax")
            End If


        End If

    End Sub

    ''' <summary>
    ''' Replaces the placeholder with a quoted attribute; for example, "searchpath", "searchpath"
    ''' and "components/x" give searchpath="components/x".
    ''' </summary>
    Public Sub SetVueComponentTagProp(ByRef rv As String, pseudotag As String, prop As String, propvalue As String)
        rv = ReplacePseudoCode(rv, pseudotag, prop + "=""" + propvalue + """")
    End Sub

    ''' <summary>
    ''' ControlName defaults to Fieldname, so the name attribute and the fieldname placeholder both
    ''' come from the field unless a separate name is passed.
    ''' </summary>
    Public Sub SetComponetVModelName(ByRef rv As String, Fieldname As String, Optional ControlName As String = "")
        If ControlName = "" Then ControlName = Fieldname
        rv = ReplacePseudoCode(rv, "controlname", "name=""" + SanitizeStringVariable(ControlName, "_") + """")
        rv = ReplacePseudoCode(rv, "fieldname", Fieldname.SanitizeStringVariable("_"))

    End Sub
    Public Sub AddToApiFilterList(Fieldname As String, FilterName As String, Operand As String, CodeActionID As String, FilterTag As String, Optional FieldTag As String = "")
        Dim sfilter As String = CodeActions(CodeActionID)
        Fieldname = SanitizeStringVariable(Fieldname, "_")
        sfilter = ReplacePseudoCode(sfilter, "fieldname", Fieldname)
        sfilter = ReplacePseudoCode(sfilter, "filterfieldname", FilterName)
        sfilter = ReplacePseudoCode(sfilter, "operator", Operand)
        ' Field names are compared case-insensitively, so when the same field is added twice, the
        ' first filter is the one kept.
        If PHPCompApiFilterList.Exists(Function(e) e.Label.ToLower = Fieldname.ToLower) = False Then
            PHPCompApiFilterList.Add(New LabelValue(Fieldname, sfilter, ""))
        End If
        ' A filter tag is recorded only when FilterTag is non-empty, with the same first-one-kept
        ' rule by field name.
        If PHPFilterTagsList.Exists(Function(e) e.Label.ToLower = Fieldname.ToLower) = False And Not FilterTag = "" Then
            PHPFilterTagsList.Add(New LabelValue(Fieldname, FilterTag, FieldTag))
        End If
    End Sub

    Public Sub SetComponentWrapperClass(ByRef CompCode As String, Wrapper As String)
        ' This is a substring test, so any wrapper name containing "card" gets card styling. Other
        ' wrappers fill only the header class and leave the title and body placeholders as they
        ' are.
        If Wrapper.Contains("card") Then
            CompCode = ReplacePseudoCode(CompCode, "wrapperheaderclass", "card-header h4")
            CompCode = ReplacePseudoCode(CompCode, "wrappertitleclass", "card-title")
            CompCode = ReplacePseudoCode(CompCode, "wrapperbodyclass", "p-2")

        Else
            CompCode = ReplacePseudoCode(CompCode, "wrapperheaderclass", "page-header  h4 p-3")

        End If

    End Sub

#End Region

End Class
