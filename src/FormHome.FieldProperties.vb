' Builds the field-editing part of the home form for the active action page.
' SetActActionFieldsDataSource rebinds the fields grid. It picks the columns by the page's type
' and name, then selects the matching properties tab. SetOtherFieldsActiveProperties scans every
' action page of ActTable and stores the list, view and form field entries whose name equals
' ActActionFieldName. SetFieldTagProperties shows the property object that matches
' ActActionFormField's tag in the property grid; for checkboxes it calls
' SetCheckboxFieldProperties to hide and show properties first. ActActionPage, ActTable,
' ActActionFieldName and ActActionFieldIndex must be set before these run, because all of them
' read those members.
Imports MySql.Data.MySqlClient
Imports Npgsql
Imports System.IO
Imports System.Data.SQLite

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by SetOtherFieldsActiveProperties. ActActionFormField is read by SetFieldTagProperties
    ''' and SetCheckboxFieldProperties, so it must not be Nothing when they run.
    ''' </summary>
    Public ActActionFormField As ActionFormField
    Public ActActionListField As ActionListField
    Public ActActionViewField As ActionViewField

    Friend WithEvents ActiveActionFieldsDataGridView As DataGridView
    Friend WithEvents PropertyGridFormTextbox As PropertyGrid
    Friend WithEvents TabControlPageControlProperties As TabControl
    Friend WithEvents TabPageFormTag As System.Windows.Forms.TabPage
    Friend WithEvents TabPageListTag As System.Windows.Forms.TabPage
    Friend WithEvents TabPageViewTag As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Branch order matters: a page of type add named userregister takes the register branch even
    ''' if it is a sub-view page. A sub-view add or edit page is handled before the general add/edit
    ''' branch. Delete pages match no branch and are handled by the inner Try. Any exception is
    ''' swallowed by the outer Catch, so a failure leaves the grid as it was at that point and skips
    ''' the action label update.
    ''' </summary>
    Public Sub SetActActionFieldsDataSource()
        Try
            If ActActionPage.Type.ToLower() = "list" Then
                Dim actActionListFields As List(Of ActionListField) = ActActionPage.ListFields
                ' First throws when the list page has no fields. Control then drops to the outer
                ' Catch before the grid is touched, so the grid keeps showing the previous page.
                Dim actFields As DBTable = actActionListFields.First.FieldTable
                ActiveActionFieldsDataGridView.AutoGenerateColumns = False

                ActiveActionFieldsDataGridView.AutoSize = True
                ' Clearing the source and the columns before rebinding, with AutoGenerateColumns
                ' off, means only the columns added below appear.
                ActiveActionFieldsDataGridView.DataSource = Nothing
                ActiveActionFieldsDataGridView.Columns.Clear()
                ActiveActionFieldsDataGridView.DataSource = actActionListFields

                Dim actFieldsList As New List(Of String)
                actFieldsList.Add("")
                For Each field As TableField In ActTable.Fields
                    actFieldsList.Add(field.FieldName)
                Next

                With ActiveActionFieldsDataGridView
                    .Columns.Add(FormQueryCreator.CreateDatagridCheckBox("Output", ""))
                    If ActActionPage.ListPageProperty.Join.Count > 0 Then
                        .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))

                    Else
                        .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))

                    End If

                    ' Custom views get only the Output and FieldName columns; other tables also
                    ' get grouping, search and search operator columns.
                    If ActActionPage.Table.Type.ToLower() <> "customview" Then
                        .Columns.Add(FormQueryCreator.CreateDatagridCheckBox("GroupBy", "Group"))
                        .Columns.Add(FormQueryCreator.CreateDatagridCheckBox("Searchable", "Search"))
                        .Columns.Add(FormQueryCreator.CreateDatagridComboBox("SearchOperator", SearchOperatorList, 1, "SearchType"))
                    End If

                End With

                ActiveActionFieldsDataGridView.Columns.Item("Output").Width = 40

                ' The width lookups by name repeat the customview check, because those columns
                ' exist only when it passed and looking them up otherwise would fail.
                If ActActionPage.Table.Type.ToLower() <> "customview" Then

                    ActiveActionFieldsDataGridView.Columns.Item("Searchable").Width = 40
                    ActiveActionFieldsDataGridView.Columns.Item("GroupBy").Width = 40
                    ActiveActionFieldsDataGridView.Columns.Item("SearchOperator").Width = 90
                End If

                TabControlPageControlProperties.SelectTab("TabPageListTag")
            ElseIf ActActionPage.Type.ToLower() = "view" Then
                ' The source is bound, cleared and bound again, and only the last binding counts.
                ' Here the columns are cleared after rebinding, not before as in the list branch.
                ActiveActionFieldsDataGridView.DataSource = ActActionPage.ViewFields
                ActiveActionFieldsDataGridView.AutoGenerateColumns = False

                ActiveActionFieldsDataGridView.AutoSize = True
                ActiveActionFieldsDataGridView.DataSource = Nothing
                ActiveActionFieldsDataGridView.DataSource = ActActionPage.ViewFields
                ActiveActionFieldsDataGridView.Columns.Clear()

                Dim actFieldsList As New List(Of String)
                actFieldsList.Add("")

                For Each field As TableField In ActTable.Fields
                    actFieldsList.Add(field.FieldName)
                Next

                With (ActiveActionFieldsDataGridView)
                    .Columns.Add(CreateDatagridCheckBox("Output", ""))
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))
                    ' Aggregate is a combo column filled from SqlAggrFuncList, with the same
                    ' argument 1 that the list branch passes for its combo column.
                    .Columns.Add(FormQueryCreator.CreateDatagridComboBox("Aggregate", SqlAggrFuncList, 1, ""))
                End With
                ActiveActionFieldsDataGridView.Columns.Item("Output").Width = 40
                ActiveActionFieldsDataGridView.Columns.Item("Aggregate").Width = 100

                TabControlPageControlProperties.SelectTab("TabPageViewTag")
            ElseIf ActActionPage.Type.ToLower() = "add" And ActActionPage.Name.ToLower() = "userregister" Then
                ActiveActionFieldsDataGridView.AutoGenerateColumns = False

                ActiveActionFieldsDataGridView.AutoSize = True
                ActiveActionFieldsDataGridView.DataSource = Nothing
                ActiveActionFieldsDataGridView.DataSource = ActActionPage.FormFields
                ActiveActionFieldsDataGridView.Columns.Clear()

                Dim pageFieldsList As New List(Of String)
                pageFieldsList.Add("")

                For Each field As TableField In ActTable.Fields
                    pageFieldsList.Add(field.FieldName)
                Next

                With (ActiveActionFieldsDataGridView)
                    .Columns.Add(CreateDatagridCheckBox("AddPage", "RegisterPage"))
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))
                End With
                ActiveActionFieldsDataGridView.Columns.Item("AddPage").Width = 80

                TabControlPageControlProperties.SelectTab("TabPageFormTag")
            ElseIf (ActActionPage.Type.ToLower() = "add" Or ActActionPage.Type.ToLower() = "edit") And ActActionPage.isSubViewPage Then
                ActiveActionFieldsDataGridView.AutoGenerateColumns = False

                ActiveActionFieldsDataGridView.AutoSize = True
                ActiveActionFieldsDataGridView.DataSource = Nothing
                ActiveActionFieldsDataGridView.DataSource = ActActionPage.FormFields
                ActiveActionFieldsDataGridView.Columns.Clear()

                Dim pageFieldsList As New List(Of String)
                pageFieldsList.Add("")

                For Each field As TableField In ActTable.Fields
                    pageFieldsList.Add(field.FieldName)
                Next

                With (ActiveActionFieldsDataGridView)
                    If ActActionPage.Type.ToLower() = "add" Then
                        .Columns.Add(CreateDatagridCheckBox("AddPage", ActActionPage.Name & " Add Page"))
                        .Columns.Item("AddPage").Width = 150
                    Else
                        .Columns.Add(CreateDatagridCheckBox("EditPage", ActActionPage.Name & " Edit Page"))

                        .Columns.Item("EditPage").Width = 150
                    End If
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))
                End With


                TabControlPageControlProperties.SelectTab("TabPageFormTag")
            ElseIf (ActActionPage.Type.ToLower() = "add" And ActActionPage.Name.ToLower() <> "userregister") Or (ActActionPage.Type.ToLower() = "edit") Then
                ActiveActionFieldsDataGridView.AutoGenerateColumns = False

                ActiveActionFieldsDataGridView.AutoSize = True
                ActiveActionFieldsDataGridView.DataSource = Nothing
                ' Binds to the FormFields of the first add page of the table that is neither
                ' userregister nor a sub-view page, even when the active page is an edit page. If
                ' no such page exists, FirstOrDefault gives Nothing, .FormFields throws, and the
                ' outer Catch ends the method.
                ActiveActionFieldsDataGridView.DataSource = (From d In ActTable.ActionPages Where d.Type.ToLower = "add" And d.Name.ToLower <> "userregister" And d.isSubViewPage = False).FirstOrDefault.FormFields

                ActiveActionFieldsDataGridView.Columns.Clear()

                Dim pageFieldsList As New List(Of String)
                pageFieldsList.Add("")

                For Each field As TableField In ActTable.Fields
                    pageFieldsList.Add(field.FieldName)
                Next

                With (ActiveActionFieldsDataGridView)

                    .Columns.Add(CreateDatagridCheckBox("AddPage", ""))
                    .Columns.Add(CreateDatagridCheckBox("EditPage", ""))
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))
                End With
                ActiveActionFieldsDataGridView.Columns.Item("AddPage").Width = 70
                ActiveActionFieldsDataGridView.Columns.Item("EditPage").Width = 70
                TabControlPageControlProperties.SelectTab("TabPageFormTag")
            End If
            ' Delete pages have no field columns, so the grid is unbound and emptied and the
            ' property grid shows nothing. Errors here are ignored so that the action label is
            ' still updated.
            Try
                If ActActionPage.Type.ToLower = "delete" Then
                    ActiveActionFieldsDataGridView.DataSource = Nothing
                    ActiveActionFieldsDataGridView.Columns.Clear()
                    PropertyGridFormTextbox.SelectedObject = Nothing
                End If
            Catch ex As Exception
            End Try
            SetCurrentLabelActionLabel()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each page that passes its type check overwrites the field of that type, so when several
    ''' pages share a type the last one in ActionPages wins. A page is checked only when its field
    ''' count exceeds ActActionFieldIndex. For example, with index 3, a list page with 3 fields is
    ''' skipped and ActActionListField keeps its prior value. A page that passes the check but has
    ''' no field with a matching name sets the field to Nothing.
    ''' </summary>
    Private Sub SetOtherFieldsActiveProperties()
        For Each page In ActTable.ActionPages
            If page.Type.ToLower = "list" And page.ListFields.Count > ActActionFieldIndex Then
                ActActionListField = page.ListFields.Where(Function(d) d.FieldName = ActActionFieldName).FirstOrDefault

            ElseIf page.Type.ToLower = "view" And page.ViewFields.Count > ActActionFieldIndex Then
                ActActionViewField = page.ViewFields.Where(Function(d) d.FieldName = ActActionFieldName).FirstOrDefault
            ElseIf (page.Type.ToLower = "add" Or page.Type.ToLower = "edit") And page.FormFields.Count > ActActionFieldIndex Then
                ActActionFormField = page.FormFields.Where(Function(d) d.FieldName = ActActionFieldName).FirstOrDefault
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks the radio button for the active form field's tag and shows that tag's property
    ''' object. A tag that matches no case changes neither the radio button nor the grid. Errors,
    ''' such as ActActionFormField being Nothing, are shown in a message box instead of being
    ''' thrown.
    ''' </summary>
    Public Sub SetFieldTagProperties()
        Try
            Select Case ActActionFormField.FormTag
                Case "Textbox"
                    RadioButtonTextboxField.Checked = True
                    ' The textbox type picks one of several property objects. Types that share one
                    ' object, such as Email and Url, edit the same set of properties; any unlisted
                    ' type, including an empty one, falls to TextBoxProperties.
                    Select Case ActActionFormField.TextboxType
                        Case "Password"
                            PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextBoxPasswordProperties
                        Case "Email", "Url"
                            PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextBoxOtherProperties
                        Case "Number", "Range", "Decimal"
                            PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextBoxNumberProperties
                        Case "Hidden"
                            PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextBoxHiddenProperties
                        Case "Date", "Datetime", "Time"
                            PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextBoxDateProperties
                        Case Else
                            PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextBoxProperties
                    End Select
                Case "Select"
                    RadioButtonSelectField.Checked = True
                    PropertyGridFormTextbox.SelectedObject = ActActionFormField.SelectProperties
                Case "None"
                    RadioButtonNoneField.Checked = True
                    PropertyGridFormTextbox.SelectedObject = ActActionFormField.NoneProperties
                Case "Radio"
                    RadioButtonRadioField.Checked = True
                    PropertyGridFormTextbox.SelectedObject = ActActionFormField.RadioProperties

                Case "Checkbox"
                    RadioButtonCheckboxField.Checked = True
                    ' Checkboxes go through a separate method because the visible properties must
                    ' be adjusted before the object is handed to the grid.
                    SetCheckboxFieldProperties()
                Case "Textarea"
                    RadioButtonTextareaField.Checked = True
                    PropertyGridFormTextbox.SelectedObject = ActActionFormField.TextareaProperties
                Case "File"
                    RadioButtonFileField.Checked = True
                    PropertyGridFormTextbox.SelectedObject = ActActionFormField.FileProperties
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the browsable state of named FormTagCheckboxProperties properties to match the display
    ''' mode and data source, and only then assigns the object to the grid, so the grid is built
    ''' from the adjusted set. Unlike SetFieldTagProperties, it has no Try, so a missing field or
    ''' CheckboxProperties throws to the caller.
    ''' </summary>
    Public Sub SetCheckboxFieldProperties()
        ' Single Switch shows the checked and unchecked label and value pairs and hides the
        ' option-list properties. MaxSelect is hidden in both modes. Checked and Disabled are not
        ' set in this branch, so they keep whatever state the last call gave them.
        If ActActionFormField.CheckboxProperties.DisplayAs = "Single Switch" Then
            SetBrowsableProperty(Of FormTagCheckboxProperties)("CheckedLabel", True)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("CheckedValue", True)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("UnCheckedLabel", True)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("UnCheckedValue", True)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionLabel", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionValue", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("MaxSelect", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionListDataSource", False)
        Else
            SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionListDataSource", True)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("UnCheckedLabel", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("UnCheckedValue", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("CheckedLabel", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("CheckedValue", False)
            SetBrowsableProperty(Of FormTagCheckboxProperties)("MaxSelect", False)

            ' With an empty DataSource, the option label, value, checked and disabled properties
            ' are shown; when the field has a data source, they are hidden.
            If ActActionFormField.DataSource = "" Then
                SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionLabel", True)
                SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionValue", True)
                SetBrowsableProperty(Of FormTagCheckboxProperties)("Checked", True)
                SetBrowsableProperty(Of FormTagCheckboxProperties)("Disabled", True)
            Else
                SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionLabel", False)
                SetBrowsableProperty(Of FormTagCheckboxProperties)("OptionValue", False)
                SetBrowsableProperty(Of FormTagCheckboxProperties)("Checked", False)
                SetBrowsableProperty(Of FormTagCheckboxProperties)("Disabled", False)
            End If

        End If

        PropertyGridFormTextbox.SelectedObject = ActActionFormField.CheckboxProperties
    End Sub
End Class
