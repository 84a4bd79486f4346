Partial Public Class FormHome
    Inherits Form

#Region "Action Page Code Generation"

    ''' <summary>
    ''' Builds the code of one action page. ModelCode holds the fields the page reads or writes,
    ''' ControllerCode its controller method (joined into the table controller by
    ''' generateClassCode, or into the account and index controllers), and ViewCode the page body
    ''' that SaveAllViewCode puts at [--pageincludeview--]. Delete pages have no view. Snippet
    ''' placeholders filled here are all plain "__name" tokens; leftovers are stripped. A failure
    ''' (for example a missing snippet key) is logged and leaves the three codes empty.
    ''' </summary>
    Public Sub GenerateCode(page As ActionPage)
        ' Clearing all three codes first means that a Type matching none of the cases below ends
        ' with empty codes, not with codes left from an earlier run on the same page.
        page.ModelCode = ""
        page.ControllerCode = ""
        page.ViewCode = ""
        Try
            ' Type is compared in lower case, so "List" and "list" pick the same generator. "add"
            ' and "edit" share one generator, which checks Type again itself.
            Select Case page.Type.ToLower
                Case "list" : GenerateListPageCode(page)
                Case "view" : GenerateViewPageCode(page)
                Case "add", "edit" : GenerateFormPageCode(page)
                Case "delete" : GenerateDeletePageCode(page)
                Case "custom" : GenerateCustomPageCode(page)
            End Select
            ' Once each generator has filled the names it knows, regReplacePseudoCode removes
            ' every placeholder the snippets still hold, so options left unset leave no token in
            ' the PHP output. ModelCode is not passed through here because it is joined from field
            ' names, not taken from snippets.
            page.ControllerCode = regReplacePseudoCode.Replace(page.ControllerCode, "")
            ' Leftover placeholders are stripped before ReplacePagePseudoIcons runs. Only the view
            ' code goes through ReplacePagePseudoIcons; the controller code does not.
            page.ViewCode = ReplacePagePseudoIcons(regReplacePseudoCode.Replace(page.ViewCode, ""))
        Catch ex As Exception
            ' A generator can fail after it has already set ModelCode, as the list and view
            ' generators do before building their snippets. Resetting all three here keeps a
            ' half-built page from being saved.
            page.ModelCode = ""
            page.ControllerCode = ""
            page.ViewCode = ""
            ' The log line names the table and the page so the failing page can be found. The
            ' exception is not rethrown, so generation of the other pages carries on.
            Writelog("GenerateCode " & page.Table.Name & "/" & page.Name & " : " & ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the list fields once to collect the SELECT items, GROUP BY terms, search conditions,
    ''' header and cell markup, and footer code. It then assembles the record buttons, the record
    ''' loop, the view and the controller method. ModelCode, the joined SELECT list, is passed on to
    ''' the controller snippet as selectfields.
    ''' </summary>
    Private Sub GenerateListPageCode(page As ActionPage)
        Dim lp As ActionPageListType = page.ListPageProperty
        Dim opt As ActionPageTableListTemplate = lp.TableTemplateOptions
        Dim tb As DBTable = page.Table
        ' TableRoute is the sanitized, lower-case table name. It is the base of every link, form
        ' id, setting name and view file path built for this page.
        Dim route As String = TableRoute(tb)
        ' Grid and table layouts share the field loop but use different snippets for cells,
        ' records and the whole view.
        Dim grid As Boolean = lp.DisplayType = ListPageDisplayStyle.Grid
        ' Each list is joined only at the end: selects and groupby with ", ", searchcond with " OR
        ' " inside one pair of parentheses, and searchparams with ", ". Because a condition and
        ' its parameter are always added together, the n-th "?" gets the n-th parameter.
        Dim selects As New List(Of String), groupby As New List(Of String), searchcond As New List(Of String), searchparams As New List(Of String)
        Dim heads As String = "", cells As String = "", footcells As String = "", footinit As String = "", footexpr As String = ""

        For Each f As ActionListField In page.ListFields
            ' For expression fields, GROUP BY and search use the expression itself, so WHERE
            ' refers to the SQL the column comes from rather than to its alias. Plain fields use
            ' FieldCompleteName.
            Dim expr As String = If(f.FieldExpression <> "", f.FieldExpression, f.FieldCompleteName)
            If f.GroupBy Then groupby.Add(expr)
            ' "=" matches the search text as it is; the LIKE forms put % where the operator has it.
            If f.Searchable And f.Aggregate = "" Then
                ' An "=" search passes the PHP variable $text itself as the parameter. Every other
                ' operator builds a LIKE pattern string instead.
                If f.SearchOperator = "=" Then
                    searchcond.Add(expr & " = ?")
                    searchparams.Add("$text")
                Else
                    ' PostgreSQL has no LIKE on numbers or dates, and its LIKE is case-sensitive.
                    searchcond.Add(If(SystemConfig.DatabaseType = DBType.POSTGRES, "CAST(" & expr & " AS TEXT) ILIKE ?", expr & " LIKE ?"))
                    ' The parameter is a double-quoted PHP string, so $text is interpolated at run
                    ' time. An operator that starts and ends with "%" gives "%{$text}%", one that
                    ' only ends with "%" gives "{$text}%", and one with no "%" gives the bare
                    ' text.
                    searchparams.Add("""" & If(f.SearchOperator.StartsWith("%"), "%", "") & "{$text}" & If(f.SearchOperator.EndsWith("%"), "%", "") & """")
                End If
            End If
            ' The primary key is always selected, since $rec_id is read from it.
            If f.Output Or f.PrimaryKey Then selects.Add(FieldSelectExpression(f, f.Aggregate))
            ' From here on only the display side matters. The search and select parts above have
            ' already run for every field, displayed or not.
            Dim tag As FieldDisplayListTagProp = f.ListTagProperty
            ' A field that is selected but not output, such as a hidden primary key, or one whose
            ' display is None, adds no header, cell or footer cell. heads, cells and footcells
            ' therefore all have one entry per visible column.
            If Not f.Output OrElse tag.DisplayType = FieldDisplayStyle.None Then Continue For

            ' The key is the alias when one is set, otherwise the field name. This matches the AS
            ' name that FieldSelectExpression gives, so $data[key] finds the column.
            Dim key As String = FieldDataKey(f)
            Dim label As String = Tr(tag.Display)
            ' The same width attribute goes on both the header and the cell, so a "30%" width or a
            ' "--col-sm-4--" class applies to the whole column.
            Dim attr As String = ColumnAttr(tag.ColumnWidth)
            ' Sortable columns take their own header snippet. Both header snippets get the same
            ' fieldname, icon, width and translated label.
            heads &= FillCode(CodeViews(If(tag.Sortable, "listpagetableheadersortable", "listpagetableheader")), "fieldname", key, "headericon", tag.HeaderIcon, "columnattr", attr, "fieldlabel", label)
            ' In grid mode each field becomes a labelled block inside the record card; in table
            ' mode it becomes a cell. FieldDisplayCode is called with inlist True, so the value
            ' may be made inline-editable.
            cells &= FillCode(CodeViews(If(grid, "listpagegridfield", "listpagetablecell")), "fieldname", key, "columnattr", attr, "fieldlabel", label, "fieldvalue", FieldDisplayCode(page, f, tag, True))

            ' Footer code is collected only for fields with a footer expression. footinit declares
            ' the running variables before the record loop, and footexpr updates them for each
            ' record.
            Dim fe As RecordFooterExpression = tag.FieldFooterExpressions
            If fe IsNot Nothing AndAlso fe.Expression <> "" Then
                ' The footer dialog's choices write the whole statement ("$sum_of_amount = 0;"), a typed name is set to 0.
                If fe.VariableName <> "" Then footinit &= If(fe.VariableName.Contains("="), fe.VariableName.Trim, "$" & fe.VariableName.TrimStart("$"c) & " = 0;") & vbCrLf
                ' Every expression ends with exactly one semicolon: "$total += $data['amount']"
                ' and "$total += $data['amount'];" both become "$total += $data['amount'];".
                footexpr &= fe.Expression.Trim.TrimEnd(";"c) & ";" & vbCrLf
            End If
            ' A visible field without footer settings still adds an empty <th>, so the footer row
            ' keeps one cell per visible column. A field with settings but an empty expression
            ' still adds its DisplayOutput.
            footcells &= If(fe Is Nothing, "<th></th>", fe.DisplayOutput)
        Next
        ' Set here so that the controller snippet below can reuse the same text as its select
        ' list.
        page.ModelCode = String.Join(", ", selects)

        ' Record buttons link to the table's own view, edit and delete pages when those are generated.
        Dim style As String = If(opt.ActionButtonDisplayStyle = "Dropdown", "dropdown", "icons")
        ' SiblingPage only finds pages marked Generate, so no button points at a page that will
        ' not exist. The delete page is kept because both the record button and the multi-delete
        ' button need its prompt settings.
        Dim delpage As ActionPage = SiblingPage(tb, "delete")
        Dim buttons As String = ""
        ' The view and edit buttons may open in a modal; the delete button is always passed False
        ' for modal.
        If opt.ViewButton AndAlso SiblingPage(tb, "view") IsNot Nothing Then buttons &= RecordButton("recordactionbutton" & style, "view", route & "/view", opt.ViewButtonText, opt.ModalView)
        If opt.EditButton AndAlso SiblingPage(tb, "edit") IsNot Nothing Then buttons &= RecordButton("recordactionbutton" & style, "edit", route & "/edit", opt.EditButtonText, opt.ModalEdit)
        ' Passing delpage makes RecordButton add the delete page's prompt message and prompt style
        ' to the button.
        If opt.DeleteButton AndAlso delpage IsNot Nothing Then buttons &= RecordButton("recordactionbutton" & style, "delete", route & "/delete", opt.DeleteButtonText, False, delpage)
        ' ButtonGroup returns "" when there are no buttons. The check on buttons below relies on
        ' that to leave out the buttons column.
        buttons = ButtonGroup(page, style, buttons)

        Dim record As String
        Dim headcols As String = "", footer As String = ""
        If grid Then
            ' A grid record is a single snippet holding the component classes, the buttons and all
            ' field blocks, so grid mode has no header or footer columns.
            record = FillCode(CodeViews("listpagegridrecord"), "gridcolumnclass", opt.CompColClass, "gridwrapperclass", opt.CompWrapperClass, "actionbuttons", buttons, "recordcolumns", cells)
        Else
            Dim reccols As String = "", footfront As String = "", btnhead As String = "", btncell As String = ""
            ' Each optional leading column adds a header, a record cell and an empty footer cell
            ' to footfront, so the footer still lines up under the headers.
            If lp.IncludeCheckbox Then headcols &= CodeViews("listpagecheckboxheader") : reccols &= CodeViews("listpagecheckboxcell") : footfront &= "<th></th>"
            If lp.ListSequence Then headcols &= CodeViews("listpagesequenceheader") : reccols &= CodeViews("listpagesequencecell") : footfront &= "<th></th>"
            ' The buttons column and its header exist only when at least one record button was
            ' built.
            If buttons <> "" Then
                btnhead = CodeViews("listpagebuttonsheader")
                btncell = FillCode(CodeViews("listpagebuttonscell"), "actionbuttons", buttons)
            End If
            ' The button column goes either before or after the field columns. Headers, record
            ' cells and footer cells follow the same order so that they line up.
            If opt.ActionButtonInFront Then
                headcols &= btnhead & heads
                reccols &= btncell & cells
                ' Example: checkbox column on, sequence off, buttons in front, two visible fields.
                ' footcells becomes "<th></th>" for the checkbox, "<th></th>" for the buttons,
                ' then the two field footer cells. That is four cells under four header columns.
                footcells = footfront & If(btncell <> "", "<th></th>", "") & footcells
            Else
                headcols &= heads & btnhead
                reccols &= cells & btncell
                footcells = footfront & footcells & If(btncell <> "", "<th></th>", "")
            End If
            ' The table record snippet wraps the ordered columns in one table row.
            record = FillCode(CodeViews("listpagetablerecord"), "recordcolumns", reccols)
            ' The footer is rendered only when at least one field has a footer expression.
            ' Otherwise the empty cells gathered above are dropped.
            If footexpr <> "" Then footer = FillCode(CodeViews("listpagetablefooter"), "footercolumns", footcells)
        End If

        ' SaveAllViewCode cuts the record loop out between these markers for ajax pages.
        Dim records As String = "<!--record-->" & FillCode(CodeViews("listpagerecords"), "primarykey", tb.PrimaryKey, "footerinit", footinit, "footerexpressions", footexpr, "record", record) & "<!--endrecord-->"

        ' Export and pagination markup are built only when the page enables them. Otherwise their
        ' placeholders in the view snippet get "".
        Dim export As String = If(lp.ExportButton, ExportButtons(lp.ExportSetting, opt.ExportButtonText), "")
        Dim pager As String = If(lp.Pagination, PaginationCode(lp.PaginationSettings), "")
        Dim multidel As String = ""
        ' The "delete selected" button needs three things: the checkbox column to select rows, the
        ' delete button option, and a generated delete page. It reuses the delete page's prompt.
        If lp.IncludeCheckbox AndAlso opt.DeleteButton AndAlso delpage IsNot Nothing Then multidel = RecordButton("listpagedeleteselected", "delete", route & "/delete", opt.DeleteButtonText, False, delpage)
        Dim import As String = "", importaction As String = ""
        ' fn is also the base of the import action's name and path, so the import method sits next
        ' to the list method in the same controller.
        Dim fn As String = PageFunctionName(page)
        Dim csv As ImportCSVDataSettings = opt.ImportCSVData
        ' Import is offered only for sources whose Type contains "table", so a "customview" source
        ' gets none. It also needs CSV or JSON import enabled in the settings.
        If tb.Type.ToLower.Contains("table") AndAlso csv IsNot Nothing AndAlso (csv.Enabled Or csv.JsonEnabled) Then
            ' The import path is route/fn_import. A list page of table "orders" has fn "index",
            ' giving "orders/index_import", which matches the functionname of the import action
            ' below.
            import = FillCode(CodeViews("listpageimportbutton"), "importpath", route & "/" & fn & "_import", "importcsv", PhpBool(csv.Enabled), "importjson", PhpBool(csv.JsonEnabled), "importbuttontext", Tr(opt.ImportButtonText))
            ' The separator and quote characters go through PhpValue, so they become quoted PHP
            ' strings. importaction is appended after the list method, so both end up in the
            ' page's ControllerCode.
            importaction = FillCode(CodeActions("pageimportaction"), "functionname", fn & "_import", "tablename", tb.Name, "importcsv", PhpBool(csv.Enabled), "importjson", PhpBool(csv.JsonEnabled), "importfields", csv.Fields, "separatorchar", PhpValue(csv.SeparatorChar), "quotechar", PhpValue(csv.QuoteChar), "savefile", PhpBool(csv.SaveFile), "transactional", PhpBool(csv.UseTransactional))
        End If

        ' The empty-record message is translated once and used by both layouts.
        Dim emptymsg As String = Tr(lp.EmptyRecordMessage)
        If grid Then
            page.ViewCode = FillCode(CodeViews("listpagegridview"), "gridrowclass", opt.CompRowClass, "emptyrecordmessage", emptymsg, "exportbuttons", export, "importbutton", import, "multideletebutton", multidel, "pagination", pager, "records", records)
        Else
            ' BorderClass returns its class with a leading space, as the other options do.
            ' Example: striped, compact and "Both" give "table table-striped table-sm
            ' table-bordered".
            Dim tclass As String = "table" & If(opt.TableStriped, " table-striped", "") & If(opt.TableHoverable, " table-hover", "") & If(opt.TableDark, " table-dark", "") & If(opt.TableCompact, " table-sm", "") & BorderClass(opt.TableBorderStyle)
            ' The outer Trim removes the leading space when only a text colour is set: no
            ' background and colour "white" give "text-white".
            Dim hclass As String = (If(opt.TableHeaderBackground <> "", "bg-" & opt.TableHeaderBackground, "") & If(opt.TableHeaderTextColor <> "", " text-" & opt.TableHeaderTextColor, "")).Trim
            ' Justified maps to "text-justify". Every other alignment uses its lower-cased enum
            ' name after "text-".
            Dim align As String = "text-" & If(opt.TableCellAlignment = TextAlignment.Justified, "justify", opt.TableCellAlignment.ToString.ToLower)
            page.ViewCode = FillCode(CodeViews("listpagetabularview"), "tableclass", tclass, "tableheaderclass", hclass, "tableresponsive", If(opt.TableResponsive, "table-responsive", ""), "cellalignclass", align,
                                     "emptyrecordmessage", emptymsg, "exportbuttons", export, "importbutton", import, "multideletebutton", multidel, "pagination", pager, "tablefooter", footer, "headercolumns", headcols, "records", records)
        End If

        ' The literal "//page filter command" of the snippet is filled later by SetPageVueTemplate.
        page.ControllerCode = FillCode(CodeActions("pagelistaction"), "functionname", fn, "viewfile", PageViewFile(page), "ajaxviewfile", PageViewFile(page, "ajax-"), "tablename", FromSource(tb), "primarykey", tb.PrimaryKey,
                                       "joins", JoinClause(lp.Join), "groupby", String.Join(", ", groupby), "recordlimit", CStr(lp.RecordLimit), "pagination", PhpBool(lp.Pagination),
                                       "searchcondition", If(searchcond.Count > 0, "(" & String.Join(" OR ", searchcond) & ")", ""), "searchparams", String.Join(", ", searchparams),
                                       "pagetitle", TrPhp(page.PageTitle), "recordmanagement", BuildUserRecordManagement(page), "auditlogsuccess", AuditLogCode(page, False), "auditlogfailed", AuditLogCode(page, True),
                                       "filters", lp.Filters, "having", lp.Having, "orderby", lp.OrderField, "actionbefore", lp.ActionBeforeList, "actionafter", lp.ActionAfterList, "selectfields", page.ModelCode,
                                       "exportsettings", ExportSettingsCode(lp.ExportSetting)) & importaction
    End Sub

    ''' <summary>
    ''' Builds the single-record page. It selects every output field plus the primary key, renders
    ''' one row (or custom block) per displayed field, and adds edit and delete buttons. The
    ''' controller snippet receives the same select list through ModelCode.
    ''' </summary>
    Private Sub GenerateViewPageCode(page As ActionPage)
        Dim vp As ActionPageViewType = page.ViewPageProperty
        Dim vt As ActionPageTableViewTemplate = vp.TableTemplateProperty
        Dim tb As DBTable = page.Table
        ' The custom display style swaps both the per-field snippet and the page snippet, so the
        ' fields can be laid out freely instead of as table rows.
        Dim custom As Boolean = vp.DisplayType = ViewPageDisplayStyle.Custom
        Dim selects As New List(Of String)
        Dim rows As String = ""
        For Each f As ActionViewField In page.ViewFields
            ' View fields are never aggregated, so the aggregate is always "". The primary key is
            ' selected even when hidden, as on list pages.
            If f.Output Or f.PrimaryKey Then selects.Add(FieldSelectExpression(f, ""))
            Dim tag As FieldDisplayViewTagProp = f.ViewTagProperty
            If Not f.Output OrElse tag.DisplayType = FieldDisplayStyle.None Then Continue For
            ' A custom field display is the whole row (label included), not just the value.
            If tag.DisplayType = FieldDisplayStyle.Custom Then
                rows &= tag.CustomCode
            Else
                ' Each row gets the same key, label and value that a list cell would.
                ' FieldDisplayCode is called with inlist False, so the value is never
                ' inline-editable here.
                rows &= FillCode(CodeViews(If(custom, "viewpagecustomfield", "viewpagetablerow")), "fieldname", FieldDataKey(f), "headericon", tag.HeaderIcon, "fieldlabel", Tr(tag.Display), "fieldvalue", FieldDisplayCode(page, f, tag, False))
            End If
        Next
        ' Set before the controller snippet is filled, which uses it as selectfields.
        page.ModelCode = String.Join(", ", selects)

        Dim buttons As String = ""
        ' The account view page shows only an edit button, pointing at account/edit. It checks no
        ' sibling page, because the account pages are not routed under the table.
        If page.Name.ToLower = "accountview" Then
            If vp.EditButton Then buttons = RecordButton("recordactionbuttonicons", "edit", "account/edit", vt.EditButtonText, vp.ModalEdit)
        Else
            ' Table view pages link to the table's own edit and delete pages, and only when those
            ' pages are generated. Unlike list buttons, these always use the icons style.
            If vp.EditButton AndAlso SiblingPage(tb, "edit") IsNot Nothing Then buttons &= RecordButton("recordactionbuttonicons", "edit", TableRoute(tb) & "/edit", vt.EditButtonText, vp.ModalEdit)
            Dim delpage As ActionPage = SiblingPage(tb, "delete")
            If vp.DeleteButton AndAlso delpage IsNot Nothing Then buttons &= RecordButton("recordactionbuttonicons", "delete", TableRoute(tb) & "/delete", vt.DeleteButtonText, False, delpage)
        End If
        Dim export As String = If(vp.ExportButton, ExportButtons(vp.ExportSetting, vt.ExportButtonText), "")
        ' The view table offers fewer options than the list table: striped, hover and border, but
        ' no dark, compact or header colours.
        Dim tclass As String = "table" & If(vt.TableStriped, " table-striped", "") & If(vt.TableHoverable, " table-hover", "") & BorderClass(vt.TableBorderStyle)
        ' The page snippet is chosen by the same custom flag as the rows, so custom rows always
        ' land in the custom page snippet.
        page.ViewCode = FillCode(CodeViews(If(custom, "viewpagecustomview", "viewpagetabularview")), "tableclass", tclass, "tableresponsive", If(vt.TableResponsive, "table-responsive", ""),
                                 "exportbuttons", export, "actionbuttons", ButtonGroup(page, "icons", buttons), "fieldrows", rows)

        ' tablename may be a derived table from FromSource, while tablealias is always the bare
        ' table name. For a custom view, tablename is "(SELECT ...) AS name" and tablealias is
        ' "name", which the snippet can use to qualify the key.
        page.ControllerCode = FillCode(CodeActions("pageviewaction"), "functionname", PageFunctionName(page), "viewfile", PageViewFile(page), "tablename", FromSource(tb), "tablealias", tb.Name, "primarykey", tb.PrimaryKey, "recid", RecId(page),
                                       "joins", JoinClause(vp.Join), "pagetitle", TrPhp(page.PageTitle), "recordmanagement", BuildUserRecordManagement(page), "mailaction", MailActionCode(vt.MailAction),
                                       "auditlogsuccess", AuditLogCode(page, False), "auditlogfailed", AuditLogCode(page, True), "actionbefore", vp.ActionBeforeView, "actionafter", vp.ActionAfterView, "selectfields", page.ModelCode,
                                       "exportsettings", ExportSettingsCode(vp.ExportSetting))
    End Sub

    ''' <summary>
    ''' Add and edit pages, including the user register and account edit pages. The DynamicTableRow
    ''' layout (add pages only) renders the fields as table rows the user can repeat.
    ''' </summary>
    Private Sub GenerateFormPageCode(page As ActionPage)
        ' Add and edit pages share this generator; isadd picks which page's properties are read.
        ' It builds the field controls, the validation rules, the default values, password hashing
        ' and duplicate checks, then fills the form view and the controller action.
        Dim tb As DBTable = page.Table
        Dim isadd As Boolean = page.Type.ToLower = "add"
        Dim ap As ActionPageAddType = page.AddPageProperty
        Dim ep As ActionPageEditType = page.EditPageProperty
        ' Only add pages may use DynamicTableRow. An edit page set to it falls back to Horizontal,
        ' because its lower-cased name picks both the "formgroup" snippet and the form's layout
        ' class.
        Dim layout As FormLayoutType = If(isadd, ap.FormLayoutType, ep.FormLayoutType)
        Dim multirow As Boolean = isadd AndAlso layout = FormLayoutType.DynamicTableRow
        If Not isadd AndAlso layout = FormLayoutType.DynamicTableRow Then layout = FormLayoutType.Horizontal
        ' Example: table "orders" with page "Add" gives "orders-add-form". The row template id
        ' below adds "-row-template" to it.
        Dim formid As String = TableRoute(tb) & "-" & page.Name.ToLower & "-form"

        Dim modelfields As New List(Of String), arrayfields As New List(Of String), rules As New List(Of String)
        Dim formfields As String = "", tableheads As String = "", defaults As String = "", pwdhash As String = "", dupcheck As String = ""
        ' PageFormFields returns only the fields flagged for this page type, taken from the main
        ' add page when this page has none of its own.
        For Each f As ActionFormField In PageFormFields(page)
            ' "None" fields (such as a master field) get no control, only a default value.
            If f.FormTag = "None" Then
                ' PhpValue turns a default of "--USER_ID--" into the bare expression USER_ID, and
                ' "open" into 'open'. A "None" field is not in modelfields and gets no validation
                ' rule, so its value comes only from this line.
                If f.DefaultValue <> "" Then defaults &= "$modeldata['" & f.FieldName & "'] = " & PhpValue(f.DefaultValue) & ";" & vbCrLf
                Continue For
            End If
            ' A checkbox with a data source or a multi-select posts several values. Its control
            ' name gets "[]", and its name goes into arrayfields for the controller.
            Dim isarray As Boolean = (f.FormTag = "Checkbox" And f.DataSource <> "") Or (f.FormTag = "Select" And f.SelectProperties.MultiSelect)
            modelfields.Add("'" & f.FieldName & "'")
            If isarray Then arrayfields.Add("'" & f.FieldName & "'")
            ' One rule string per field, joined later with "," and a line break into the PHP rules
            ' array.
            rules.Add(ValidationRules(f))
            If f.FormTag = "Textbox" AndAlso f.TextboxType = "Password" Then
                Dim hashing As String = f.TextBoxPasswordProperties.PasswordHashing
                ' Hashed only when posted: an inline edit of another field leaves it out.
                If hashing = "PHP_Default" Then
                    ' PHP_Default uses PHP's password_hash with PASSWORD_DEFAULT.
                    pwdhash &= "if (isset($modeldata['" & f.FieldName & "'])) $modeldata['" & f.FieldName & "'] = password_hash($modeldata['" & f.FieldName & "'], PASSWORD_DEFAULT);" & vbCrLf
                ElseIf hashing <> "" And hashing <> "No Hashing" Then
                    ' Any other hashing name is written as a PHP function call: a setting of "md5"
                    ' gives md5($modeldata['password']).
                    pwdhash &= "if (isset($modeldata['" & f.FieldName & "'])) $modeldata['" & f.FieldName & "'] = " & hashing & "($modeldata['" & f.FieldName & "']);" & vbCrLf
                End If
                ' The confirmation rule uses the field name plus "_confirm". A field "password"
                ' gets 'password_confirm' => 'required|equalsfield,password'.
                If f.PasswordConfirmation Then rules.Add("'" & f.FieldName & "_confirm' => 'required|equalsfield," & f.FieldName & "'")
            End If
            Dim existfunction As String = ""
            If f.CheckDuplicate Then
                ' The check function is named from the route and the field, for example
                ' "users_email_value_exist" for field email of table users. The name returned is
                ' used by the server check here and also passed to the control.
                existfunction = AddComponentModelCheckValueExitFunction(TableRoute(tb) & "_" & f.FieldName & "_value_exist", f.FieldName, tb.Name)
                dupcheck &= FillCode(CodeActions("pagefieldduplicatecheck"), "checkfunction", existfunction, "fieldname", f.FieldName, "fieldlabel", TrPhp(f.DisplayLabel))
            End If
            ' Client event scripts build up in AllClientEventsScripts across all pages. The
            ' Contains test skips text already collected, so a script shared by several fields is
            ' written once.
            If f.ClientEvents <> "" AndAlso Not AllClientEventsScripts.Contains(f.ClientEvents) Then AllClientEventsScripts &= f.ClientEvents & vbCrLf

            ' All of the field's settings go into the control. The existence-check function name
            ' is passed so the control can refer to it.
            Dim control As String = FormControlCode(page, f, isadd, multirow, isarray, existfunction)
            Dim label As String = Tr(f.DisplayLabel)
            Dim req As String = If(f.Required, "required", "")
            ' In the table layout, each field adds one column header and one cell of the
            ' repeatable row. Labels go only in the headers, not in the cells.
            If multirow Then
                tableheads &= FillCode(CodeViews("formtableheader"), "requiredclass", req, "fieldlabel", label)
                formfields &= FillCode(CodeViews("formgroupdynamictablerow"), "fieldname", f.FieldName, "fieldcontrol", control)
            Else
                ' A fieldset title is written just before the field that carries it, starting a
                ' new titled group.
                If f.FieldsetTitle <> "" Then formfields &= FillCode(CodeViews("formfieldsettitle"), "fieldsettitle", Tr(f.FieldsetTitle))
                formfields &= FillCode(CodeViews("formgroup" & layout.ToString.ToLower), "fieldname", f.FieldName, "requiredclass", req, "fieldwidth", f.FieldWidth, "fieldlabel", label, "helpblock", f.HelpBlock, "fieldcontrol", control)
            End If
        Next
        ' ModelCode lists the quoted names of the posted fields, for example "'name', 'email'".
        ' The controller receives it as modelfields.
        page.ModelCode = String.Join(", ", modelfields)

        ' With timestamps on, add pages set the created field and edit pages set the updated
        ' field. The value is datetime_now() at save time.
        If tb.EnbleTimeStamp Then defaults &= "$modeldata['" & If(isadd, tb.TimeStampCreatedFieldName, tb.TimeStampUpdatedFieldName) & "'] = datetime_now();" & vbCrLf
        If isadd AndAlso LoginRegistrationConfig.isConfigured AndAlso tb.UserIDRecordField <> "" Then ' posted by: the user who adds the record
            ' The user field value comes from get_active_user, called with the table's own user
            ' record type when one is set, otherwise with the configured user id field.
            defaults &= "$modeldata['" & GetFieldNameFromDBFieild(tb.UserIDRecordField) & "'] = get_active_user('" & If(tb.UserIDRecordFieldUserRecType <> "", tb.UserIDRecordFieldUserRecType, LoginRegistrationConfig.UserIDField) & "');" & vbCrLf
        End If
        If isadd AndAlso LoginRegistrationConfig.isConfigured AndAlso tb.UserIDRecordAssignField <> "" Then
            ' The assign field is filled the same way as the posted-by field above, on add pages
            ' only, with its own record type fallback.
            Dim rectype As String = If(tb.UserIDRecordFieldAssignUserRecType <> "", tb.UserIDRecordFieldAssignUserRecType, LoginRegistrationConfig.UserIDField)
            defaults &= "$modeldata['" & GetFieldNameFromDBFieild(tb.UserIDRecordAssignField) & "'] = get_active_user('" & rectype & "');" & vbCrLf
        End If

        ' The main form markers let SaveAllViewCode embed sub-forms; the row template stays outside them.
        Dim rowtemplate As String = ""
        If multirow Then
            ' The template holds the controls of one row, including the PHP in their names. It
            ' sits outside the table layout, so the row can be added again on the client.
            rowtemplate = "<template id=""" & formid & "-row-template"">" & formfields & "</template><!--[/table row template]-->"
            ' Minimum and maximum row counts come from the add page properties, since multirow is
            ' only ever true for add pages.
            formfields = FillCode(CodeViews("formtablelayout"), "minrows", CStr(ap.FormLayoutMinTableRow), "maxrows", CStr(ap.FormLayoutMaxTableRow), "tableheaders", tableheads, "tablerow", formfields)
        End If
        ' The markers wrap whatever form body was built, table layout included, but never the row
        ' template.
        formfields = "<!--[main-form-start]-->" & formfields & "<!--[main-form-end]-->"
        ' One captcha flag decides both the captcha markup in the view and validatecaptcha in the
        ' controller, so the two always agree.
        Dim captcha As Boolean = If(isadd, ap.EnableCaptchaValidation, ep.EnableCaptchaValidation)
        ' The form posts to PageRoute, so an account edit page posts to "account/edit" and the
        ' register page to "index/register".
        page.ViewCode = FillCode(CodeViews(If(isadd, "pageformadd", "pageformedit")), "formaction", PageRoute(page), "formid", formid, "formlayoutclass", layout.ToString.ToLower,
                                 "autocomplete", If(If(isadd, ap.EnableAutoCompleteFields, ep.EnableAutoCompleteFields), "on", "off"), "captcha", If(captcha, CodeViews("formcaptcha"), ""), "rowtemplate", rowtemplate,
                                 "submitbuttontext", Tr(If(isadd, ap.SubmitButtonText, ep.SubmitButtonText)), "formfields", formfields)

        ' Precedence: the register page uses its own action even though it is an add page. Then a
        ' multi-row add, then a plain add. Everything else, the account edit page included, uses
        ' the edit action.
        Dim ckey As String = "pageeditaction"
        If page.Name.ToLower = "userregister" Then
            ckey = "pageregisteraction"
        ElseIf multirow Then
            ckey = "pageaddactionmultiple"
        ElseIf isadd Then
            ckey = "pageaddaction"
        End If
        ' Values that apply to only one page type are blank for the other. recordmanagement is
        ' built only for edit pages; subformscall and masterfield only for add pages. The login
        ' options are passed to every form snippet.
        page.ControllerCode = FillCode(CodeActions(ckey), "functionname", PageFunctionName(page), "viewfile", PageViewFile(page), "tablename", tb.Name, "primarykey", tb.PrimaryKey, "recid", RecId(page),
                                       "pagetitle", TrPhp(page.PageTitle), "arrayfields", String.Join(", ", arrayfields), "validationrules", String.Join("," & vbCrLf, rules),
                                       "serversidevalidation", PhpBool(If(isadd, ap.ServerSideValidation, ep.ServerSideValidation)), "validatecaptcha", PhpBool(captcha),
                                       "defaultvalues", defaults, "passwordhash", pwdhash, "duplicatecheck", dupcheck,
                                       "redirectto", RedirectPath(If(isadd, ap.RedirectToAfterAdd, ep.RedirectToAfterUpdate)), "successmessage", TrPhp(If(isadd, ap.MessageAfterAdd, ep.MessageAfterUpdate)),
                                       "mailaction", MailActionCode(If(isadd, ap.MailAction, ep.MailAction)), "recordmanagement", If(isadd, "", BuildUserRecordManagement(page)),
                                       "subformscall", If(isadd, GetSubPageFormsControllerCall(page), ""), "masterfield", If(isadd, ap.MasterField, ""),
                                       "autologin", PhpBool(LoginRegistrationConfig.AutoLoginRegistration), "emailverification", PhpBool(LoginRegistrationConfig.EnableEmailVerification), "adminapprove", PhpBool(LoginRegistrationConfig.AdminApproveAccount),
                                       "auditlogsuccess", AuditLogCode(page, False), "auditlogfailed", AuditLogCode(page, True),
                                       "actionbefore", If(isadd, ap.ActionBeforeAdd, ep.ActionBeforeUpdate), "actionafter", If(isadd, ap.ActionAfterAdd, ep.ActionAfterUpdate), "modelfields", page.ModelCode)
    End Sub

    ''' <summary>
    ''' A data view ("custom") page lists the rows of its own query (CustomSqlText), with the
    ''' columns the query names.
    ''' </summary>
    Private Sub GenerateCustomPageCode(page As ActionPage)
        ' The custom view snippet takes no values. Its leftover placeholders are stripped by
        ' GenerateCode, and no ModelCode is set.
        page.ViewCode = CodeViews("listpagecustomview")
        ' The record limit comes from the page's ListPageProperty. Whitespace and trailing
        ' semicolons are trimmed from the query, so "SELECT * FROM t;" is inserted as "SELECT *
        ' FROM t".
        page.ControllerCode = FillCode(CodeActions("pagecustomaction"), "functionname", PageFunctionName(page), "viewfile", PageViewFile(page), "pagetitle", TrPhp(page.PageTitle),
                                       "recordlimit", CStr(page.ListPageProperty.RecordLimit), "customsql", page.CustomSqlText.Trim.TrimEnd(";"c))
    End Sub

    ''' <summary>
    ''' Builds only the controller action; delete pages get no view. The action is the soft or hard
    ''' variant depending on the table, and it may list file fields whose files go with the record.
    ''' </summary>
    Private Sub GenerateDeletePageCode(page As ActionPage)
        Dim tb As DBTable = page.Table
        Dim dp As ActionPageDeleteType = page.DeletePageProperty
        Dim filefields As New List(Of String)
        ' Only form fields carry FileProperties, so the file fields are read from the table's main
        ' add page. Without such a page, deletefilefields is empty.
        Dim addpage As ActionPage = MainAddPage(tb)
        If addpage IsNot Nothing Then
            For Each f As ActionFormField In addpage.FormFields
                ' Only File controls flagged DeleteFileOnRecordDelete are listed, each quoted, for
                ' example "'photo', 'cv'".
                If f.FormTag = "File" AndAlso f.FileProperties.DeleteFileOnRecordDelete Then filefields.Add("'" & f.FieldName & "'")
            Next
        End If
        ' Both delete snippets get the soft-delete names. The plain delete action's unused
        ' placeholders are removed by GenerateCode.
        page.ControllerCode = FillCode(CodeActions(If(tb.EnbleSoftDelete, "pagesoftdeleteaction", "pagedeleteaction")), "functionname", PageFunctionName(page), "tablename", tb.Name, "primarykey", tb.PrimaryKey,
                                       "softdeletefield", tb.DeletedFieldName, "softdeletevalue", tb.DeletedFieldValue, "softdeletedatefield", tb.TimeStampDeletedFieldName, "deletefilefields", String.Join(", ", filefields),
                                       "redirectto", RedirectPath(dp.RedirectToAfterDelete), "successmessage", TrPhp(dp.MessageAfterDelete), "mailaction", MailActionCode(dp.MailAction),
                                       "recordmanagement", BuildUserRecordManagement(page), "auditlogsuccess", AuditLogCode(page, False), "auditlogfailed", AuditLogCode(page, True),
                                       "actionbefore", dp.ActionBeforeDelete, "actionafter", dp.ActionAfterDelete)
    End Sub

    ''' <summary>
    ''' One form control, chosen by FormTag and, for textboxes, by TextboxType. Controls carry the id
    ''' "ctrl-" &amp; field name, which the client event snippets refer to.
    ''' </summary>
    Private Function FormControlCode(page As ActionPage, f As ActionFormField, isadd As Boolean, multirow As Boolean, isarray As Boolean, existfunction As String) As String
        ' Picks the control snippet from FormTag, and from TextboxType for textboxes. On the way
        ' it sets the shared Include* plugin flags and adds file upload settings to
        ' AllFormFilesSettings. The values common to all controls are filled last.
        Dim res As String
        Select Case f.FormTag
            Case "Textarea"
                ' The editor class and the Includehtmleditor flag go together, so the editor's
                ' scripts are included whenever a textarea uses it.
                res = FillCode(CodeViews("formcontroltextarea"), "numrows", CStr(f.TextareaProperties.NumRows), "editorclass", If(f.UseHtmlEditor, "htmleditor", ""))
                If f.UseHtmlEditor Then Includehtmleditor = True
            Case "Select"
                Dim sp As FormTagSelectProperties = f.SelectProperties
                ' MaxSelect is filled even for single selects; the snippet decides whether to use
                ' it.
                res = FillCode(CodeViews("formcontrolselect"), "multiple", If(sp.MultiSelect, "multiple", ""), "maxselect", CStr(sp.MaxSelect), "customselectclass", If(sp.UseCustomSelect, "selectize", ""))
                If sp.UseCustomSelect Then Includeselectizeditor = True
                ' The data source, when set, is passed to BuildDataComponentTag with res, the
                ' field, the table name and the control kind.
                If f.DataSource <> "" Then BuildDataComponentTag(res, f.DataSource, f.FieldName, page.Table.Name, "select")
            Case "Radio"
                res = CodeViews("formcontrolradio")
                SetRadioButtonStyle(res, f.RadioProperties.DisplayAs)
                If f.DataSource <> "" Then BuildDataComponentTag(res, f.DataSource, f.FieldName, page.Table.Name, "radio")
            Case "Checkbox"
                ' A checkbox with a data source is a group of options. Without one, it is a single
                ' box whose checked value is OptionValue.
                If f.DataSource <> "" Then
                    res = CodeViews("formcontrolcheckbox")
                    BuildDataComponentTag(res, f.DataSource, f.FieldName, page.Table.Name, "checkbox")
                Else
                    res = FillCode(CodeViews("formcontrolcheckboxsingle"), "checkedvalue", f.CheckboxProperties.OptionValue, "optionlabel", Tr(f.OptionLabel))
                End If
                ' The checkbox display style applies to both the group and the single box.
                SetCheckBoxStyle(res, f.CheckboxProperties.DisplayAs)
            Case "File"
                Dim fp As FormTagFileProperties = f.FileProperties
                ' The setting name is the route plus the field name, for example "orders_photo".
                ' The server setting and the control both use it, which ties the upload to its
                ' rules.
                Dim setting As String = TableRoute(page.Table) & "_" & f.FieldName
                Dim s As String = FillCode(CodeActions("fileuploadsetting"), "settingname", setting, "uploaddir", fp.UploadDirectory, "extensions", fp.AllowedFileExtentions, "maxfiles", CStr(fp.MaxNumberOfFiles), "maxsize", CStr(fp.MaxFileSize),
                                           "filenameformat", fp.FileNameFormat, "filenameprefix", fp.FileNamePrefix, "returnfullpath", PhpBool(fp.ReturnFullPath),
                                           "resizewidth", fp.ResizeWidth, "resizeheight", fp.ResizeHeight, "resizemethod", fp.ResizeMethod, "resizequality", fp.ResizeQuality)
                ' Identical setting text is added only once, so a file field shown on both the add
                ' and the edit page yields one setting.
                If Not AllFormFilesSettings.Contains(s) Then AllFormFilesSettings.Add(s)
                ' The upload plugin flag is set only when a field uses the drop zone control.
                If Not fp.DoNotUseDropZonePlugin Then Includefileuploadplugin = True
                res = FillCode(CodeViews(If(fp.DoNotUseDropZonePlugin, "formcontrolfilesimple", "formcontrolfile")), "settingname", setting, "extensions", fp.AllowedFileExtentions, "maxfiles", CStr(fp.MaxNumberOfFiles),
                               "maxsize", CStr(fp.MaxFileSize), "multiple", If(fp.Multiple, "multiple", ""), "controlclass", fp.ControlClass, "dropzonemsg", Tr(fp.DragAndDropMsg))
            Case Else
                Select Case f.TextboxType
                    ' The confirm-password control is inserted into the password snippet before
                    ' the common values are filled, so its placeholders are filled at the end too.
                    Case "Password"
                        res = CodeViews("formcontrolpassword")
                        res = FillCode(res, "passwordconfirm", If(f.PasswordConfirmation, CodeViews("formcontrolpasswordconfirm"), ""))
                    Case "Date", "Datetime", "Time"
                        Includedateplugin = True
                        ' These defaults are for Datetime. Date gives "Y-m-d", shown as "M j, Y";
                        ' Time gives "H:i:S", shown as "H:i", with no calendar.
                        Dim pickformat As String = "Y-m-d H:i:S", showformat As String = "M j, Y - H:i"
                        If f.TextboxType = "Date" Then pickformat = "Y-m-d" : showformat = "M j, Y"
                        If f.TextboxType = "Time" Then pickformat = "H:i:S" : showformat = "H:i"
                        If f.TextBoxDateProperties.DatePickerDisplayFormat <> "" Then showformat = f.TextBoxDateProperties.DatePickerDisplayFormat
                        ' MinLength and MaxLength hold the minimum and maximum dates here. PhpEcho
                        ' turns "--expr--" into an echoed PHP expression and passes any other text
                        ' through unchanged.
                        res = FillCode(CodeViews("formcontroldate"), "datepickerformat", pickformat, "datedisplayformat", showformat, "enabletime", PhpBool(f.TextboxType <> "Date"),
                                       "nocalendar", PhpBool(f.TextboxType = "Time"), "mindate", PhpEcho(f.MinLength), "maxdate", PhpEcho(f.MaxLength))
                    Case "Hidden"
                        res = CodeViews("formcontrolhidden")
                    Case "Range"
                        IncludeRangeSliderPlugin = True
                        res = CodeViews("formcontrolrange")
                    Case Else
                        ' Any other textbox type becomes the lower-cased input type, for example
                        ' "Email" gives "email" and "Number" gives "number".
                        res = FillCode(CodeViews("formcontroltextbox"), "inputtype", f.TextboxType.ToLower)
                End Select
                ' The input mask applies to every textbox type, password and date included.
                If f.TextBoxProperties.InputMask <> "" Then
                    IncludeInputMaskPlugin = True
                    res = FillCode(res, "inputmask", f.TextBoxProperties.InputMask)
                End If
        End Select

        ' Table-row controls are named row<n>[field], which GetSubPageForms re-keys for sub-forms.
        Dim name As String = f.FieldName
        ' Example: field qty in a table row is named "row<?php echo $row ?>[qty]"; an array field
        ' then becomes "row<?php echo $row ?>[qty][]".
        If multirow Then name = "row<?php echo $row ?>[" & f.FieldName & "]"
        If isarray Then name &= "[]"
        ' Edit pages read the current value from the loaded record $data.
        Dim value As String = "$data['" & f.FieldName & "']"
        If isadd Then
            ' On add pages, a plain default becomes a quoted string and a "--expr--" default
            ' becomes its expression.
            Dim defaultvalue As String = PhpValue(f.DefaultValue)
            ' A default value chosen "From Database" is the value its query returns, read through SharedController.
            If IsSqlQuery(f.DefaultValue) Then defaultvalue = "(new SharedController())->" & AddComponentModelSqlQueryValueFunction(TableRoute(page.Table) & "_" & f.FieldName & "_default", f.DefaultValue) & "()"
            ' Single-row forms pass the field name and the default to get_value. Table rows use
            ' the default alone.
            value = If(multirow, defaultvalue, "get_value('" & f.FieldName & "', " & defaultvalue & ")")
        End If
        ' Filled after the type-specific steps, so placeholders brought in by inserted snippets
        ' are filled too. The id is always "ctrl-" plus the field name, even when the name carries
        ' a row index.
        Return FillCode(res, "controlname", name, "controlid", "ctrl-" & f.FieldName, "fieldname", f.FieldName, "fieldvalue", value, "required", If(f.Required, "required", ""),
                        "readonly", If(f.Read_Only, "readonly", ""), "disabled", If(f.Disabled, "disabled", ""), "inputicon", f.InputIcon, "minlength", f.MinLength, "maxlength", f.MaxLength,
                        "minvalue", f.MinValue, "maxvalue", f.MaxValue, "valuestep", f.ValueStep, "pattern", f.RegExp, "valueexistfunction", existfunction,
                        "placeholder", Tr(f.Placeholder), "fieldlabel", Tr(f.DisplayLabel))
    End Function

    ''' <summary>
    ''' Server-side rules of one field, pipe separated: 'email' => 'required|valid_email|max_len,100'.
    ''' </summary>
    Private Function ValidationRules(f As ActionFormField) As String
        ' Rules are added in a fixed order: required, type rule, validation type, lengths, numeric
        ' bounds, then regex.
        Dim r As New List(Of String)
        If f.Required Then r.Add("required")
        ' Length rules apply only to textareas and non-date textboxes, because on date fields
        ' MinLength and MaxLength hold dates, as FormControlCode shows.
        Dim istext As Boolean = f.FormTag = "Textarea" Or (f.FormTag = "Textbox" And f.TextboxType <> "Date" And f.TextboxType <> "Datetime" And f.TextboxType <> "Time")
        If f.FormTag = "Textbox" Then
            Select Case f.TextboxType
                Case "Email" : r.Add("valid_email")
                Case "Url" : r.Add("valid_url")
                Case "Number", "Range" : r.Add("numeric")
            End Select
        End If
        If f.ValidationType <> "" Then r.Add(f.ValidationType)
        If istext AndAlso f.MinLength <> "" Then r.Add("min_len," & f.MinLength)
        If istext AndAlso f.MaxLength <> "" Then r.Add("max_len," & f.MaxLength)
        ' Numeric bounds apply to every control type that has them set, not only Number and Range.
        If f.MinValue <> "" Then r.Add("min_numeric," & f.MinValue)
        If f.MaxValue <> "" Then r.Add("max_numeric," & f.MaxValue)
        ' A pattern without delimiters is wrapped in slashes: "^[0-9]+$" becomes "/^[0-9]+$/". One
        ' that already starts with "/" is kept as it is.
        If f.RegExp <> "" Then r.Add("regex," & If(f.RegExp.StartsWith("/"), f.RegExp, "/" & f.RegExp & "/"))
        ' Backslashes are doubled before quotes are escaped, so the added escapes are not doubled
        ' again. Example: required plus regex /a'b/ on field code gives 'code' =>
        ' 'required|regex,/a\'b/'.
        Return "'" & f.FieldName & "' => '" & String.Join("|", r).Replace("\", "\\").Replace("'", "\'") & "'"
    End Function

    ''' <summary>
    ''' The value markup of one list or view field (f is an ActionListField or ActionViewField, tag
    ''' its ListTagProperty or ViewTagProperty). Plain text is echoed through its formatter, then
    ''' made inline-editable, a master-detail link or a field link.
    ''' </summary>
    Private Function FieldDisplayCode(page As ActionPage, f As Object, tag As Object, inlist As Boolean) As String
        ' f and tag are typed Object, so their members are resolved at run time. This works for
        ' both the list and view field types because both expose the members read here.
        Dim style As FieldDisplayStyle = tag.DisplayType
        ' A custom display is returned as written, without formatter, inline edit or link.
        If style = FieldDisplayStyle.Custom Then Return tag.CustomCode
        Dim key As String = FieldDataKey(f)
        Dim value As String = "$data['" & key & "']"
        Dim route As String = TableRoute(page.Table)
        ' Every non-plain style has its own snippet, "fielddisplay" plus the lower-cased style
        ' name. All style-specific values are passed, and each snippet uses the ones it holds.
        If style <> FieldDisplayStyle.PlainText Then
            If style = FieldDisplayStyle.Image Then IncludeImagePreviewPlugin = True
            If style = FieldDisplayStyle.RelativeDate Then IncludeMomentJSPlugin = True
            Dim size As Size = tag.ImageResizeDimesion
            Return FillCode(CodeViews("fielddisplay" & style.ToString.ToLower), "fieldname", key, "imagewidth", CStr(size.Width), "imageheight", CStr(size.Height), "maximages", tag.ImageTagProperties.MaxImages,
                            "numberofstars", tag.StarRatingTagProperties.NumberOfStars, "progressmax", tag.ProgressBarTagProperties.MaxValue, "progressclass", tag.ProgressBarTagProperties.ProgressBarClass,
                            "checkvalue", tag.CheckButtonTagProperties.CheckValue, "fieldvalue", value)
        End If

        ' FormatValue applies the record filter to the value expression: "--number_format(2)--"
        ' gives "<?php echo number_format($data['price'], 2); ?>".
        Dim res As String = "<?php echo " & FormatValue(value, tag.RecordFilter) & "; ?>"
        ' Inline edit is applied only on list pages and before any link wrapping, so a linked
        ' value can still be edited.
        If inlist Then res = InlineEditCode(page, f, tag, res, value)
        ' On a list page, links go back to that page's own function; on a view page, they go to
        ' the table's "index" action.
        Dim listfn As String = If(page.Type.ToLower = "list", PageFunctionName(page), "index")
        Dim rel As RecordDetailRelation = tag.PlainTextProperties.RecordDetailRelation
        Dim href As String = ""
        ' The special link values build PHP links from the table route. For example, route orders,
        ' key status and "--CurrentFieldCategory--" give orders/index/status/ followed by the
        ' url-encoded value.
        Select Case CStr(tag.PageLink)
            Case "" : href = ""
            Case "--CurrentRecordDetail--" : href = "<?php print_link('" & route & "/view/' . urlencode($rec_id)); ?>"
            Case "--CurrentFieldCategory--" : href = "<?php print_link('" & route & "/" & listfn & "/" & key & "/' . urlencode(" & value & ")); ?>"
            Case "--CurrentFieldFile--" : href = "<?php print_link(" & value & "); ?>"
            Case "--CurrentFieldValueSearch--" : href = "<?php print_link('" & route & "/" & listfn & "?search=' . urlencode(" & value & ")); ?>"
            Case "--CurrentFieldMailTo--" : href = "mailto:<?php echo " & value & "; ?>"
            Case "--CurrentFieldTelTo--" : href = "tel:<?php echo " & value & "; ?>"
            ' Any other PageLink text is taken as a path and printed inside a double-quoted PHP
            ' string.
            Case Else : href = "<?php print_link(""" & tag.PageLink & """); ?>"
        End Select

        ' A master-detail link wins over PageLink when its detail table and field are set and at
        ' least one detail page is included. BuildMasterDetailPages is called for each such field.
        If rel IsNot Nothing AndAlso rel.DetailTable <> "" AndAlso rel.DetailFieldName <> "" AndAlso rel.DetailPage.Exists(Function(d) d.Include) Then
            BuildMasterDetailPages(rel)
            Dim text As String = res
            Dim rdt As String = rel.RecordDisplayText
            ' "[name]" echoes $data['name'], and text containing $data is echoed as a PHP
            ' expression. Other text is shown as a translated label, while empty text or
            ' "--RecordValue--" keeps the formatted value.
            If rdt.StartsWith("[") Then
                text = "<?php echo $data['" & rdt.Trim("["c, "]"c) & "']; ?>"
            ElseIf rdt.Contains("$data") Then
                text = "<?php echo " & rdt & "; ?>"
            ElseIf rdt <> "" AndAlso rdt <> "--RecordValue--" Then
                text = Tr(rdt)
            End If
            res = FillCode(CodeViews("fieldmasterdetaillink"), "mastertable", rel.MasterTable, "detailtable", rel.DetailTable, "displaystyle", rel.DetailDisplayStyle.ToLower,
                           "linkclass", rel.RecordLinkClass, "linkicon", rel.RecordIcon, "recordvalue", value, "linktext", text)
        ElseIf href <> "" Then
            ' A plain link wraps the formatted, possibly inline-editable, value as its text.
            res = FillCode(CodeViews("fieldlinkdisplay"), "linkpath", href, "linktext", res)
        End If
        Return res
    End Function

    ''' <summary>
    ''' Wraps a list value for inline edit when the page and the field allow it and the field is on
    ''' the table's edit page. The control type comes from that edit field unless one is chosen.
    ''' </summary>
    Private Function InlineEditCode(page As ActionPage, f As ActionListField, tag As FieldDisplayListTagProp, display As String, value As String) As String
        ' This runs only for list pages, called from FieldDisplayCode when inlist is True.
        Dim ptp As FieldDisplayListTagTextProp = tag.PlainTextProperties
        ' The page option and the field option must both be on. Primary key, expression and
        ' aggregate columns are never editable, since they do not map to one stored field.
        If Not (page.ListPageProperty.TableTemplateOptions.InlineEdit And ptp.InlineEdit) Or f.PrimaryKey Or f.FieldExpression <> "" Or f.Aggregate <> "" Then Return display
        ' The edit page is found by its Name "edit", whether or not it is generated.
        Dim editpage As ActionPage = page.Table.ActionPages.FirstOrDefault(Function(d) d.Name.ToLower = "edit")
        If editpage Is Nothing Then Return display
        ' The field is matched by name among the fields that PageFormFields gives for that edit
        ' page.
        Dim ef As ActionFormField = PageFormFields(editpage).FirstOrDefault(Function(d) d.FieldName = f.FieldName)
        ' File fields, passwords and hidden textboxes never get inline edit.
        If ef Is Nothing OrElse ef.FormTag = "File" OrElse (ef.FormTag = "Textbox" AndAlso (ef.TextboxType = "Password" Or ef.TextboxType = "Hidden")) Then Return display
        Dim controltype As String = ptp.EditFieldControlType
        ' A textbox takes its TextboxType as the control type, other tags take their FormTag. A
        ' Date textbox gives "date", which also turns on the moment plugin below.
        If controltype = "" Or controltype = "--FromEditPage--" Then controltype = If(ef.FormTag = "Textbox", ef.TextboxType, ef.FormTag)
        IncludeInlineEditPlugin = True
        If controltype.ToLower.Contains("date") Or controltype.ToLower = "time" Then IncludeMomentJSPlugin = True
        ' Edits post to the table's edit route. rawvalue is the unformatted $data value, while
        ' fieldvalue is the displayed markup.
        Return FillCode(CodeViews("inlineeditfield"), "fieldname", f.FieldName, "editpath", TableRoute(page.Table) & "/edit", "controltype", controltype.ToLower, "popover", PhpBool(ptp.UsePopoverDisplay),
                        "placement", ptp.Placement, "activatemode", ptp.ActivateMode, "showbuttons", ptp.ShowButtons, "rawvalue", value, "fieldvalue", display)
    End Function

    ''' <summary>
    ''' A record button (key recordactionbuttonicons/-dropdown, or listpagedeleteselected). The
    ''' route has no record id; delete buttons carry the delete page's prompt.
    ''' </summary>
    Private Function RecordButton(key As String, action As String, route As String, text As String, modal As Boolean, Optional delpage As ActionPage = Nothing) As String
        ' Prompt and style stay empty unless a delete page is passed, so only delete buttons show
        ' a confirmation.
        Dim prompt As String = "", promptstyle As String = ""
        If delpage IsNot Nothing Then
            prompt = Tr(delpage.DeletePageProperty.PromptMessageBeforeDelete)
            promptstyle = delpage.DeletePageProperty.PromptDisplayStyle.ToString.ToLower
        End If
        ' The route has no record id; the snippet adds one for each record.
        Dim btn As String = FillCode(CodeViews(key), "buttonaction", action, "buttonpath", route, "modalclass", If(modal, "page-modal", ""), "promptstyle", promptstyle, "deleteprompt", prompt, "buttontext", Tr(text))
        ' With login and roles, the button shows only for roles allowed on the page it opens.
        If LoginRegistrationConfig.isConfigured AndAlso LoginRegistrationConfig.RolePermType <> RolePermType.None Then
            ' The action name doubles as the page type in the role check, for example "delete".
            btn = FillCode(CodeViews("rolepagecondition"), "pagetype", action, "btncode", btn)
        End If
        Return btn
    End Function

    ''' <summary>
    ''' Wraps the buttons in the group snippet matching the style. When the page restricts records
    ''' by owner, the whole group is put inside a show condition.
    ''' </summary>
    Private Function ButtonGroup(page As ActionPage, style As String, buttons As String) As String
        If buttons = "" Then Return ""
        Dim grp As String = FillCode(CodeViews("recordactionbuttons" & style), "buttons", buttons)
        ' Record ownership: the opening condition comes from useractionmanageconditionsingle.
        Dim cond As String = BuildActionBtnGroupVisibility(page)
        ' The condition is closed by componentshowconditionclose, so an opened condition always
        ' gets its closing part.
        If cond <> "" Then grp = cond & grp & CodeViews("componentshowconditionclose")
        Return grp
    End Function

    ''' <summary>
    ''' Returns "" when there are no export settings, so the view gets no export markup.
    ''' </summary>
    Private Function ExportButtons(es As ExportSetting, text As String) As String
        If es Is Nothing Then Return ""
        Dim hidden As String = ""
        ' Only fields marked Hidden are listed, comma separated without spaces, for example
        ' "id,notes".
        If es.HiddenFields IsNot Nothing Then hidden = String.Join(",", es.HiddenFields.Where(Function(h) h.Hidden).Select(Function(h) h.Field))
        ' The formats are whatever ExportSetting.ToString returns, lower-cased and with spaces
        ' removed.
        Return FillCode(CodeViews("pageexportbuttons"), "exportformats", es.ToString.ToLower.Replace(" ", ""), "exportlayout", es.Layout, "exportorientation", es.ReportPageOrientation.ToString.ToLower,
                        "exportpapersize", es.PaperSize, "exportreporttitle", es.ReportTitle, "exportfilename", es.FileNameFormat, "exporthiddenfields", hidden,
                        "exportremovelinks", PhpBool(es.RemoveLinks), "exportremovesequence", PhpBool(es.RemoveListSequence), "exportbuttontext", Tr(text))
    End Function

    ''' <summary>
    ''' The page's export settings as the PHP array that BaseController's render_export takes. The title and the
    ''' file name are PHP expressions, as in the export buttons.
    ''' </summary>
    Private Function ExportSettingsCode(es As ExportSetting) As String
        ' "array()" keeps the controller's PHP valid when a page has no export settings.
        If es Is Nothing Then Return "array()"
        Dim hidden As New List(Of String)
        If es.HiddenFields IsNot Nothing Then hidden = es.HiddenFields.Where(Function(h) h.Hidden).Select(Function(h) PhpValue(h.Field)).ToList
        ' The layout, paper and orientation, and each hidden field, go through PhpValue as quoted
        ' strings. Hidden fields id and notes give 'hidden' => array('id', 'notes').
        Return "array('layout' => " & PhpValue(es.Layout) & ", 'title' => " & es.ReportTitle & ", 'filename' => " & es.FileNameFormat & ", 'hidden' => array(" & String.Join(", ", hidden) &
            "), 'remove_links' => " & PhpBool(es.RemoveLinks) & ", 'remove_sequence' => " & PhpBool(es.RemoveListSequence) & ", 'paper' => " & PhpValue(es.PaperSize) & ", 'orientation' => " & PhpValue(es.ReportPageOrientation.ToString.ToLower) & ")"
    End Function

    ''' <summary>
    ''' Builds the pagination markup and turns on the infinite scroll flag for that page style.
    ''' </summary>
    Private Function PaginationCode(ps As PaginationSettings) As String
        ' The style name is compared with this spelling, as in SetPageVueTemplate.
        If ps.PageStyle = "InifinteScroll" Then IncludeInfiniteScroll = True
        ' ColorTranslator.ToHtml gives an HTML colour name or a "#rrggbb" hex string for the
        ' indicator colour.
        Return FillCode(CodeViews("listpagepagination"), "pagestyle", ps.PageStyle.ToLower, "showrecordcount", PhpBool(ps.RecordCount), "showjumplist", PhpBool(ps.JumpList), "showlimitcount", PhpBool(ps.LimitCount),
                        "linkrangelimit", CStr(ps.LinkRangeLimit), "scrolloffset", CStr(ps.InfinteScrollOffset), "indicatortype", ps.LoadIndicatorType, "indicatorcolor", ColorTranslator.ToHtml(ps.LoadIndicatorColor),
                        "indicatorsize", ps.LoadIndicatorSize, "indicatorposition", ps.LoadIndicatorPosition, "indicatortext", Tr(ps.LoadIndicatorText),
                        "loadmoretext", Tr(ps.LoadmoreButtonText), "loadcompletedtext", Tr(ps.LoadmoreCompletedText))
    End Function

    ''' <summary>
    ''' The audit log call for this page when audit logging is on and the table's PageLogActions
    ''' entry (keyed by lower-case table name) logs this page type.
    ''' </summary>
    Private Function AuditLogCode(page As ActionPage, failed As Boolean) As String
        ' Nothing is logged unless audit logging is on. Failed-request logging needs its own
        ' setting as well.
        If Not SystemConfig.EnableAuditLog Then Return ""
        If failed And Not SystemConfig.LogScheme.LogFailedRequest Then Return ""
        ' The entry is looked up by the lower-cased table name, so entry names must be stored in
        ' lower case to match.
        Dim act As PageLogAction = SystemConfig.LogScheme.PageLogActions.FirstOrDefault(Function(d) d.Name = page.Table.Name.ToLower)
        ' The flag is read by name from the page type in proper case: "list" reads List and
        ' "delete" reads Delete. A False flag or a missing entry gives no log call.
        If act Is Nothing OrElse Not CBool(CallByName(act, StrConv(page.Type, VbStrConv.ProperCase), CallType.Get)) Then Return ""
        ' The same page type, lower-cased, is passed as the logged action name.
        Return FillCode(CodeActions(If(failed, "logactionfailed", "logactionsuccess")), "logaction", page.Type.ToLower)
    End Function

    Private Function MailActionCode(mail As SendActionMailSettings) As String
        ' Returns "" when there are no mail settings or sending is off. Otherwise SetMailAction
        ' builds the code.
        If mail Is Nothing OrElse Not mail.SendMail Then Return ""
        Return SetMailAction(mail)
    End Function

    ''' <summary>
    ''' Form fields of an add or edit page, filtered by the AddPage or EditPage flag. A page without
    ''' fields of its own (the table's main edit page) uses those of the table's main add page.
    ''' </summary>
    Private Function PageFormFields(page As ActionPage) As List(Of ActionFormField)
        ' Only an empty field list falls back to the main add page. A page with fields of its own
        ' always uses them.
        Dim src As List(Of ActionFormField) = page.FormFields
        If src.Count = 0 Then
            Dim addpage As ActionPage = MainAddPage(page.Table)
            If addpage IsNot Nothing Then src = addpage.FormFields
        End If
        ' Add pages keep the fields flagged AddPage; every other type keeps those flagged
        ' EditPage.
        If page.Type.ToLower = "add" Then Return src.FindAll(Function(d) d.AddPage)
        Return src.FindAll(Function(d) d.EditPage)
    End Function

    Private Function MainAddPage(tb As DBTable) As ActionPage
        ' The main add page is the first add page that is neither the register page nor a sub-view
        ' page.
        Return tb.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister" And d.isSubViewPage = False)
    End Function

    Private Function SiblingPage(tb As DBTable, name As String) As ActionPage
        ' Names are compared in lower case, and the callers pass lower-case names such as "view",
        ' "edit" and "delete". Only generated pages count.
        Return tb.ActionPages.FirstOrDefault(Function(d) d.Name.ToLower = name And d.Generate)
    End Function

    Private Function TableRoute(tb As DBTable) As String
        ' Used for every route, form id, file path and setting name, so they all share one
        ' spelling of the table.
        Return SanitizeStringVariable(tb.Name, "_").ToLower
    End Function

    ''' <summary>
    ''' Controller method name. The List page is the table's default action "index" (its route is
    ''' the table name). The account pages live in AccountController ("account", "account/edit")
    ''' and the register page in IndexController ("index/register").
    ''' </summary>
    Private Function PageFunctionName(page As ActionPage) As String
        ' Pages not listed here are named by their lower-cased page name, so a page named "Edit"
        ' gives "edit".
        Select Case page.Name.ToLower
            Case "accountview" : Return "index"
            Case "accountedit" : Return "edit"
            Case "userregister" : Return "register"
            Case "list" : Return "index"
        End Select
        Return page.Name.ToLower
    End Function

    ''' <summary>
    ''' View file relative to app/views/partials, where SaveAllViewCode writes it: account/view.php,
    ''' account/edit.php, index/register.php, otherwise table/page.php (ajax list part: table/ajax-page.php).
    ''' </summary>
    Private Function PageViewFile(page As ActionPage, Optional prefix As String = "") As String
        Select Case page.Name.ToLower
            Case "accountview" : Return "account/view.php"
            Case "accountedit" : Return "account/edit.php"
            Case "userregister" : Return "index/register.php"
        End Select
        ' Example: the list page of orders with prefix "ajax-" gives "orders/ajax-list.php".
        Return TableRoute(page.Table) & "/" & prefix & page.Name.ToLower & ".php"
    End Function

    Private Function PageRoute(page As ActionPage) As String
        Select Case page.Name.ToLower
            Case "accountview" : Return "account"
            Case "accountedit" : Return "account/edit"
            Case "userregister" : Return "index/register"
        End Select
        ' The list page of orders routes to "orders/index".
        Return TableRoute(page.Table) & "/" & PageFunctionName(page)
    End Function

    Private Function RecId(page As ActionPage) As String
        ' The account pages load the logged-in user's record through the literal USER_ID instead
        ' of the $rec_id taken from the route.
        If page.Name.ToLower = "accountview" Or page.Name.ToLower = "accountedit" Then Return "USER_ID"
        Return "$rec_id"
    End Function

    ''' <summary>
    ''' The FROM source: the table itself, or a custom view's query as a derived table.
    ''' </summary>
    Private Function FromSource(tb As DBTable) As String
        ' Example: customview "sales" with "SELECT ...;" gives "(SELECT ...) AS sales", so the
        ' page can select sales.field as if from a table.
        If tb.Type.ToLower = "customview" AndAlso tb.CustomSqlText <> "" Then Return "(" & tb.CustomSqlText.Trim.TrimEnd(";"c) & ") AS " & tb.Name
        Return tb.Name
    End Function

    Private Function JoinClause(joins As List(Of JoinTableModel)) As String
        If joins Is Nothing Then Return ""
        Dim out As New List(Of String)
        For Each j As JoinTableModel In joins
            ' A join missing either field is skipped. An empty join type defaults to INNER JOIN:
            ' "INNER JOIN users AS u ON orders.user_id = u.id".
            If j.LeftField <> "" And j.RightField <> "" Then
                out.Add(If(j.JoinType <> "", j.JoinType, "INNER JOIN") & " " & j.Table & If(j.TableAlias <> "", " AS " & j.TableAlias, "") & " ON " & j.LeftField & " = " & j.RightField)
            End If
        Next
        Return String.Join(" ", out)
    End Function

    ''' <summary>
    ''' A quoted select item: "users.name", "o2.id AS o2_id" or "SUM(orders.total) AS total".
    ''' Expressions and aggregates are aliased so that $data keys stay the field's name.
    ''' </summary>
    Private Function FieldSelectExpression(f As Object, aggregate As String) As String
        ' f is typed Object so that list and view fields can share this code. A plain field is
        ' qualified by its table: "users.name".
        Dim expr As String = If(f.FieldExpression <> "", f.FieldExpression, f.FieldTable.Name & "." & f.FieldName)
        If aggregate <> "" Then expr = aggregate & "(" & expr & ")"
        Dim fieldalias As String = f.FieldAlias
        ' Aggregates and expressions without an alias take the field name: SUM over orders.total
        ' on field total gives "SUM(orders.total) AS total".
        If fieldalias = "" AndAlso (aggregate <> "" OrElse f.FieldExpression <> "") Then fieldalias = f.FieldName
        If fieldalias <> "" Then expr &= " AS " & fieldalias
        ' The result is a double-quoted PHP string, ready for the ", "-joined select list.
        Return """" & expr & """"
    End Function

    Private Function FieldDataKey(f As Object) As String
        ' Kept in step with the alias rule of FieldSelectExpression, so a given field's $data key
        ' matches its column name.
        Return If(f.FieldAlias <> "", f.FieldAlias, f.FieldName)
    End Function

    ''' <summary>
    ''' "--name--" gives name(value), "--name(args)--" gives name(value, args), other text is taken
    ''' as a function name.
    ''' </summary>
    Private Function FormatValue(value As String, fmt As String) As String
        ' An empty or blank filter leaves the value expression as it is.
        If fmt Is Nothing OrElse fmt.Trim = "" Then Return value
        Dim fx As String = fmt.Trim.Trim("-"c)
        Dim i As Integer = fx.IndexOf("(")
        ' Without parentheses the filter is the function name: "--strtoupper--" gives
        ' "strtoupper($data['x'])".
        If i < 0 Then Return fx & "(" & value & ")"
        Dim args As String = fx.Substring(i + 1)
        If args.EndsWith(")") Then args = args.Substring(0, args.Length - 1)
        ' Arguments follow the value: "--number_format(2)--" gives "number_format($data['x'], 2)",
        ' while "--fn()--" gives "fn($data['x'])".
        Return fx.Substring(0, i) & "(" & value & If(args.Trim <> "", ", " & args, "") & ")"
    End Function

    ''' <summary>
    ''' A PHP value: "--expr--" (USER_ID, time(), ...) gives the expression, anything else a quoted
    ''' string. A database default of NULL counts as empty.
    ''' </summary>
    Private Function PhpValue(v As String) As String
        ' A missing default or "NULL" in any case becomes '' in the output.
        If v Is Nothing OrElse v.ToUpper = "NULL" Then v = ""
        ' Only text longer than four characters counts as an expression, so "----" is quoted
        ' rather than turned into an empty expression.
        If v.Length > 4 AndAlso v.StartsWith("--") AndAlso v.EndsWith("--") Then Return v.Substring(2, v.Length - 4)
        ' Backslashes are doubled before quotes are escaped: O'Neil becomes 'O\'Neil'.
        Return "'" & v.Replace("\", "\\").Replace("'", "\'") & "'"
    End Function

    Private Function PhpEcho(v As String) As String
        ' "--time()--" becomes "<?php echo time(); ?>". Any other value is returned unchanged for
        ' the markup.
        If v IsNot Nothing AndAlso v.Length > 4 AndAlso v.StartsWith("--") AndAlso v.EndsWith("--") Then Return "<?php echo " & PhpValue(v) & "; ?>"
        Return v
    End Function

    Private Function PhpBool(b As Boolean) As String
        Return If(b, "true", "false")
    End Function

    ''' <summary>
    ''' Redirect target as a double-quoted PHP string, so $rec_id in it is filled at run time.
    ''' "--PreviousPage--" gives an empty target, meaning the previous page.
    ''' </summary>
    Private Function RedirectPath(v As String) As String
        ' Any other value is inserted as written, for example "orders/view/$rec_id".
        If v Is Nothing OrElse v = "--PreviousPage--" Then v = ""
        Return """" & v & """"
    End Function

    ''' <summary>
    ''' A column width "100px" or "30%" becomes a style; "--col-sm-4--" or "--fit--" a class.
    ''' </summary>
    Private Function ColumnAttr(width As String) As String
        ' Nothing is added when no width is set.
        If width Is Nothing OrElse width.Trim = "" Then Return ""
        ' "--col-sm-4--" gives class="col-sm-4". Any other value is used as a CSS width, for
        ' example style="width:30%".
        If width.StartsWith("--") Then Return "class=""" & width.Trim("-"c) & """"
        Return "style=""width:" & width & """"
    End Function

    Private Function BorderClass(border As String) As String
        ' The leading space lets the class be appended straight after "table". Any other border
        ' setting adds nothing.
        If border = "Both" Then Return " table-bordered"
        If border = "None" Then Return " table-borderless"
        Return ""
    End Function

    Private Function Tr(text As String) As String
        ' Empty text gives "" for the markup instead of a translation call.
        If String.IsNullOrEmpty(text) Then Return ""
        Return SetDefaultHtmlTranslation("", text)
    End Function

    Private Function TrPhp(text As String) As String
        ' Empty text gives the PHP empty string literal "", so a PHP argument is never left empty.
        If String.IsNullOrEmpty(text) Then Return """"""
        Return SetDefaultTranslation("", text)
    End Function

    ''' <summary>
    ''' Fills plain "__name" placeholders given as name, value pairs, in the order given.
    ''' </summary>
    Private Function FillCode(code As String, ParamArray pairs() As String) As String
        ' The pairs are applied in the order given, so a value that contains a later name's
        ' placeholder gets replaced too. A last name with no value is ignored.
        For i As Integer = 0 To pairs.Length - 2 Step 2
            code = ReplacePseudoCode(code, pairs(i), pairs(i + 1), False, False)
        Next
        Return code
    End Function

#End Region

End Class
