' Lets the user set up a master-detail relation for the current action page: a master field, a
' detail table and its key field, the display text, icon and link class, and which detail pages
' appear, in what order, with what field mappings. Load fills the choices and binds the combos to
' the public RecordDetail, which must be set before the form opens. Picking a detail table
' rebuilds the field lists and the page grid, and selecting a page row fills the field-mapping
' grid. The OK button turns a list page's form field into a single-choice select backed by a query
' on the detail table.
Imports FastColoredTextBoxNS

Public Class FormMasterDetail
    Public RecordDetail As RecordDetailRelation
    Private Sub FormMasterDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The previous opening's bindings are stopped and cleared first, so emptying the lists below writes
            ' nothing into the relation (Mono's cleared bindings still write, as StopBindings tells).
            StopBindings(TxtDetailTable, TxtDetailTableField, TxtIcon, TxtLinkClass, TxtMasterTableField, TxtListPageDisplayStyle, TxtRecordDisplayTxt)
            ' Arranging the Page Properties
            Me.TxtDetailTable.DataBindings.Clear()
            Me.TxtDetailTableField.DataBindings.Clear()
            Me.TxtIcon.DataBindings.Clear()
            Me.TxtLinkClass.DataBindings.Clear()
            Me.TxtMasterTableField.DataBindings.Clear()
            Me.TxtListPageDisplayStyle.DataBindings.Clear()
            Me.TxtRecordDisplayTxt.DataBindings.Clear()
            Me.TxtDetailTable.Items.Clear()
            Me.TxtDetailTableField.Items.Clear()
            Me.TxtRecordDisplayTxt.Items.Clear()
            ' The master table is shown from the current action page's table, not from
            ' RecordDetail, and is not bound.
            Me.TxtMasterTable.Text = FormHome.ActActionPage.Table.Name
            Me.TxtMasterTableField.Items.Clear()
            Me.ActiveActionPagesDataGridView.DataSource = Nothing
            Me.ActiveActionPagesDataGridView.Refresh()

            ' The blank first entry lets the user clear the detail table, which sends the change
            ' handler to its Else branch.
            Me.TxtDetailTable.Items.Add("")
            For Each tbl As DBTable In FormHome.ActiveTables
                ' Tables whose Type contains "custom", in any case, are not offered as detail
                ' tables.
                If tbl.Type.ToLower.Contains("custom") = False Then
                    Me.TxtDetailTable.Items.Add(tbl.Name)
                End If
            Next


            Dim master_table As String = RecordDetail.MasterTable
            If master_table <> "" Then
                ' Rebuilds the detail field, display text and page lists from the saved
                ' DetailTable before the bindings below are added.
                Me.TxtDetailTable_SelectedIndexChanged()
                Dim master_table_obj As DBTable = (From d As DBTable In FormHome.ActiveTables Where d.Name.ToLower = master_table).FirstOrDefault
                ' Master field choices come from the current action page's table.
                For Each f As TableField In FormHome.ActActionPage.Table.Fields
                    Me.TxtMasterTableField.Items.Add(f.FieldName)
                Next
            End If

            Me.TxtMasterTableField.DataBindings.Add("Text", Me.RecordDetail, "MasterField", True, DataSourceUpdateMode.OnPropertyChanged)
            Me.TxtDetailTable.DataBindings.Add("Text", Me.RecordDetail, "DetailTable", True, DataSourceUpdateMode.OnPropertyChanged)
            Me.TxtDetailTableField.DataBindings.Add("Text", Me.RecordDetail, "DetailFieldName", True, DataSourceUpdateMode.OnPropertyChanged)
            ' These two bindings use the default update mode, so they write back when the control
            ' validates rather than on each change.
            Me.TxtListPageDisplayStyle.DataBindings.Add("Text", Me.RecordDetail, "DetailDisplayStyle")
            Me.TxtRecordDisplayTxt.DataBindings.Add("Text", Me.RecordDetail, "RecordDisplayText")
            Me.TxtIcon.DataBindings.Add("Text", Me.RecordDetail, "RecordIcon", True, DataSourceUpdateMode.OnPropertyChanged)
            Me.TxtLinkClass.DataBindings.Add("Text", Me.RecordDetail, "RecordLinkClass", True, DataSourceUpdateMode.OnPropertyChanged)


            ' Runs after the bindings so the label reflects the loaded relation.
            Me.SetSampleRelation()
        Catch ex As Exception
            ' A failure stops setup at that step and only shows the message, leaving the remaining
            ' lists and bindings unset.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Also called directly from Load, and it reads the detail table from RecordDetail after
    ''' WriteBindings on the combo, not from the combo's text.
    ''' </summary>
    Private Sub TxtDetailTable_SelectedIndexChanged() Handles TxtDetailTable.SelectedIndexChanged
        WriteBindings(TxtDetailTable)
        Dim detail_table As String = Me.RecordDetail.DetailTable
        If detail_table <> "" Then
            ' The table is matched case-insensitively here, and the fields loop below expects a
            ' match.
            Dim detail_table_obj As DBTable = (From d As DBTable In FormHome.ActiveTables Where d.Name.ToLower = detail_table.ToLower).FirstOrDefault
            Me.TxtDetailTableField.Items.Clear()
            Me.TxtDetailTableField.Items.Add("")
            Me.DataGridViewPageFieldProps.DataSource = Nothing
            Me.DataGridViewPageFieldProps.Refresh()
            Me.TxtRecordDisplayTxt.Items.Clear()
            ' "--RecordValue--" is always the first display-text choice, with field tokens added
            ' below only for a table other than FormHome.ActTable.
            Me.TxtRecordDisplayTxt.Items.Add("--RecordValue--")
            For Each f As TableField In detail_table_obj.Fields
                Me.TxtDetailTableField.Items.Add(f.FieldName)
            Next
            If FormHome.ActTable.Name <> Me.RecordDetail.DetailTable Then
                Me.TxtRecordDisplayTxt.Items.Add("")
                Dim detail_table_obj1 As DBTable = (From d As DBTable In FormHome.ActiveTables Where d.Name = Me.RecordDetail.DetailTable).FirstOrDefault
                For Each f As TableField In detail_table_obj1.Fields
                    ' Each field becomes a token like "[orders_total]" for table "orders" and
                    ' field "total", the form that Button1_Click strips back to "total".
                    Me.TxtRecordDisplayTxt.Items.Add("[" & detail_table_obj1.Name & "_" & f.FieldName & "]")
                Next
                Me.TxtRecordDisplayTxt.Items.Add("")
            End If

            ' "Delete" is excluded only in that exact case; "accountview", "accountedit" and
            ' "userregister" are excluded in any case.
            Dim aps As List(Of ActionPage) = detail_table_obj.ActionPages.FindAll(Function(d) d.Name <> "Delete" And d.Name.ToLower <> "accountview" And d.Name.ToLower <> "accountedit" And d.Name.ToLower <> "userregister")
            ' Pages that the detail table does not offer are dropped from the list.
            Me.RecordDetail.DetailPage.RemoveAll(Function(d) aps.Exists(Function(a) a.Name = d.PageName) = False)

            ' Pages already in DetailPage keep their position and settings; new ones are appended,
            ' with True passed only for a page named "view" in any case.
            For Each ap As ActionPage In aps
                If Me.RecordDetail.DetailPage.Exists(Function(d) d.PageName = ap.Name) = False Then
                    If ap.Name.ToLower = "view" Then
                        Me.RecordDetail.DetailPage.Add(New MasterDetailPage(ap.Name, True))
                    Else
                        Me.RecordDetail.DetailPage.Add(New MasterDetailPage(ap.Name, False))
                    End If
                End If

            Next

            ' Setting DataSource to Nothing first makes the grid rebind the List, which raises no
            ' change notifications of its own.
            Me.ActiveActionPagesDataGridView.DataSource = Nothing
            Me.ActiveActionPagesDataGridView.DataSource = Me.RecordDetail.DetailPage
            Me.ActiveActionPagesDataGridView.Refresh()
        Else
            Me.TxtDetailTableField.Items.Clear()
            Me.TxtDetailTableField.Text = ""
            Me.ActiveActionPagesDataGridView.DataSource = Nothing
            Me.ActiveActionPagesDataGridView.Refresh()
        End If
    End Sub


    Private Sub FieldPicked(sender As Object, e As EventArgs) Handles TxtMasterTableField.SelectedIndexChanged, TxtDetailTableField.SelectedIndexChanged
        WriteBindings(sender)
        ' Keeps the sample relation label in step with either field combo.
        SetSampleRelation() ' TxtDetailTableField_TextChanged does this, but Mono raises no TextChanged here
    End Sub

    Private Sub SetSampleRelation()
        If Me.TxtMasterTableField.Text <> "" And Me.TxtDetailTableField.Text <> "" Then
            ' Example: master "customers", MasterField "id", detail "orders", field "customer_id"
            ' gives "customers . id = orders . customer_id"; the master part is read from
            ' RecordDetail, the detail part from the combo.
            Me.LblSampleRelation.Text = Me.TxtMasterTable.Text & " . " & Me.RecordDetail.MasterField & " = " & Me.TxtDetailTable.Text & " . " & Me.TxtDetailTableField.Text
            Me.LblSampleRelation.ForeColor = Color.Green
        Else
            Me.LblSampleRelation.ForeColor = Color.Red
            Me.LblSampleRelation.Text = "No Master Detail Relation"

        End If
    End Sub

    Private Sub TxtDetailTableField_TextChanged(sender As Object, e As EventArgs) Handles TxtDetailTableField.TextChanged
        Me.SetSampleRelation()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Only list pages get the select form field; every other path, including swallowed
            ' errors, still closes the dialog with OK, and only the missing master field message
            ' keeps it open.
            If FormHome.ActActionPage.Type.ToLower = "list" Then
                If Me.RecordDetail.DetailTable <> "" And Me.RecordDetail.DetailFieldName <> "" Then
                    If TxtMasterTableField.Text = "" Then
                        MsgBox("Please select the master table foriegn key field", MsgBoxStyle.Exclamation, "No Foreign Key Field Selected")
                        Exit Sub
                    Else
                        FormHome.ActActionViewField.ViewTagProperty.PlainTextProperties.RecordDetailRelation = Me.RecordDetail.Clone
                        FormHome.ActActionFormField.FormTag = "Select"
                        FormHome.ActActionFormField.SelectProperties.MultiSelect = False
                        FormHome.ActActionFormField.SelectProperties.MaxSelect = 1
                        ' The detail key field is the fallback label if no field matches below or
                        ' the lookup fails.
                        Dim dsql As String = Me.RecordDetail.DetailFieldName
                        Try

                            ' Reduces a display token to a bare field name, e.g. "[customers_name]"
                            ' becomes "name". An empty display text is contained in
                            ' every field name, so the first field is taken.
                            Dim txt_display As String = Me.RecordDetail.RecordDisplayText.Replace("$data", "").Replace("[" & Me.RecordDetail.DetailTable & "_", "").Replace("[", "").Replace("]", "").Replace("'", "").Replace(Chr(34), "").ToLower
                            ' check for title, name and extrack fro txt-display
                            ' A field named exactly as the token comes first.
                            For Each f As TableField In (From d As DBTable In FormHome.ActiveTables Where d.Name = RecordDetail.DetailTable).FirstOrDefault.Fields.OrderBy(Function(d) d.FieldName.ToLower <> txt_display)
                                ' Example: display text "[customers_name]" gives "name", so a
                                ' field "name" wins; otherwise the first field containing the
                                ' token, "name" or "title" in table order.
                                If f.FieldName.ToLower.Contains(txt_display) Or f.FieldName.ToLower.Contains("name") Or f.FieldName.ToLower.Contains("title") Then
                                    dsql = f.FieldName
                                    Exit For
                                End If
                            Next
                        Catch ex As Exception

                        End Try

                        ' Example: key "id", label "name", table "customers" gives "SELECT
                        ' DISTINCT id AS value , name AS label FROM customers ORDER BY label ASC".
                        FormHome.ActActionFormField.DataSource = "SELECT DISTINCT " & Me.RecordDetail.DetailFieldName & " AS value , " & dsql & " AS label FROM " & Me.RecordDetail.DetailTable & " ORDER BY label ASC"
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub ActiveActionPagesDataGridView_SelectionChanged(sender As Object, e As EventArgs) Handles ActiveActionPagesDataGridView.SelectionChanged
        Dim dtg As DataGridView = Me.ActiveActionPagesDataGridView
        If dtg.SelectedRows.Count > 0 Then

            If Me.RecordDetail.DetailTable <> "" Then
                ' Row indexes match DetailPage indexes because that list is the grid's DataSource.
                Dim index As Integer = dtg.SelectedRows(0).Index
                Dim master_detail_page As MasterDetailPage = Me.RecordDetail.DetailPage.Item(index)
                Dim label_values As List(Of LabelValue) = master_detail_page.PageFieldsProps

                ' Add Page Fields

                Dim detail_table_obj As DBTable = (From d As DBTable In FormHome.ActiveTables Where d.Name.ToLower = Me.RecordDetail.DetailTable.ToLower).FirstOrDefault
                ' The page's Type is looked up on the detail table, and only "add" pages get a
                ' field-mapping grid.
                Dim page_obj_type As String = (From p As ActionPage In detail_table_obj.ActionPages Where p.Name = master_detail_page.PageName).FirstOrDefault.Type


                If page_obj_type.ToLower = "add" Then
                    ' first remove misssing fieldsdds
                    label_values.RemoveAll(Function(d) detail_table_obj.Fields.Exists(Function(f) d.Label = f.FieldName) = False)

                    ' In case of the new detail table fields added
                    ' add more 10 blank fields
                    If label_values.FindAll(Function(d) d.Label <> "").Count < 10 Then
                        ' 0 To 10 adds eleven blank rows whenever fewer than ten labels are filled
                        ' in.
                        For j = 0 To 10
                            label_values.Add(New LabelValue("", "", ""))
                        Next
                    End If


                    Me.DataGridViewPageFieldProps.AutoGenerateColumns = False
                    Me.DataGridViewPageFieldProps.AutoSize = True
                    Me.DataGridViewPageFieldProps.DataSource = Nothing
                    Me.DataGridViewPageFieldProps.Columns.Clear()
                    ' The grid is bound to the page's PageFieldsProps list, so row edits are made
                    ' on that list.
                    Me.DataGridViewPageFieldProps.DataSource = label_values

                    Dim table_field_names As List(Of String) = (From d As TableField In detail_table_obj.Fields Select d.FieldName).ToList
                    Dim table_field_values As List(Of String)

                    If FormHome.ActActionPage.Type.ToLower = "list" Then
                        ' Values are expressions such as "$data['price']" for each output field of
                        ' the current list page, or of its view fields for other page types.
                        table_field_values = FormHome.ActActionPage.ListFields.FindAll(Function(d) d.Output).Select(Function(c) $"$data['{c.FieldName}']").ToList
                    Else
                        table_field_values = FormHome.ActActionPage.ViewFields.FindAll(Function(d) d.Output).Select(Function(c) $"$data['{c.FieldName}']").ToList

                    End If

                    ' A blank first choice in each column lets a row stay unmapped.
                    table_field_names.Insert(0, "")
                    table_field_values.Insert(0, "")

                    With Me.DataGridViewPageFieldProps
                        .Columns.Add(FormQueryCreator.CreateDatagridComboBox("Label", table_field_names, 1, "FieldName"))
                        .Columns.Add(FormQueryCreator.CreateDatagridComboBox("Value", table_field_values, 1, "FieldValue"))

                    End With
                Else
                    Me.DataGridViewPageFieldProps.DataSource = Nothing
                End If
            Else
                Me.DataGridViewPageFieldProps.DataSource = Nothing
            End If
        Else
            Me.DataGridViewPageFieldProps.DataSource = Nothing
        End If
        Me.DataGridViewPageFieldProps.Refresh()
    End Sub

    Private Sub DataGridViewActionPages_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles ActiveActionPagesDataGridView.DataError, DataGridViewPageFieldProps.DataError
        ' Handling DataError keeps either grid from showing its default error dialog for a value
        ' it cannot use.
        e.Cancel = True
    End Sub
    Private Sub DataGridView_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles ActiveActionPagesDataGridView.CurrentCellDirtyStateChanged, DataGridViewPageFieldProps.CurrentCellDirtyStateChanged
        Try
            Dim MyDataGridView As DataGridView = sender
            If MyDataGridView.IsCurrentCellDirty = True Then
                ' Committing at once pushes a checkbox or combo change into the bound object
                ' without waiting for the cell to lose focus.
                MyDataGridView.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ButtonMovePageUp_Click(sender As Object, e As EventArgs) Handles ButtonMovePageUp.Click
        Try
            If Me.ActiveActionPagesDataGridView.SelectedRows.Count > 0 Then
                Dim index As Integer = Me.ActiveActionPagesDataGridView.SelectedRows(0).Index
                Dim mp_page As MasterDetailPage = Me.RecordDetail.DetailPage(index)
                ' Example: rows A,B,C with B selected: insert at 0 gives B,A,B,C, then removing
                ' index 2 gives B,A,C; on the first row Insert(-1) throws and the Catch leaves the
                ' list as it was.
                Me.RecordDetail.DetailPage.Insert(index - 1, mp_page)
                Me.RecordDetail.DetailPage.RemoveAt(index + 1)
                Me.ActiveActionPagesDataGridView.DataSource = Nothing
                Me.ActiveActionPagesDataGridView.DataSource = Me.RecordDetail.DetailPage
                Me.ActiveActionPagesDataGridView.Refresh()
                Me.ActiveActionPagesDataGridView.Rows(index - 1).Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonMovePageDown_Click(sender As Object, e As EventArgs) Handles ButtonMovePageDown.Click
        Try
            If Me.ActiveActionPagesDataGridView.SelectedRows.Count > 0 Then
                Dim index As Integer = Me.ActiveActionPagesDataGridView.SelectedRows(0).Index
                Dim mp_page As MasterDetailPage = Me.RecordDetail.DetailPage(index)
                ' Example: rows A,B,C with A selected: insert at 2 gives A,B,A,C, then removing
                ' index 0 gives B,A,C; on the last row the insert index exceeds Count, throws, and
                ' nothing changes.
                Me.RecordDetail.DetailPage.Insert(index + 2, mp_page)
                Me.RecordDetail.DetailPage.RemoveAt(index)
                Me.ActiveActionPagesDataGridView.DataSource = Nothing
                Me.ActiveActionPagesDataGridView.DataSource = Me.RecordDetail.DetailPage
                Me.ActiveActionPagesDataGridView.Refresh()
                Me.ActiveActionPagesDataGridView.Rows(index + 1).Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If FormPickIcon.ShowDialog() = DialogResult.OK Then
            ' The icon is written to the combo's text, which the binding added in Load ties to
            ' RecordIcon.
            Me.TxtIcon.Text = FormPickIcon.SelectedIcon
        End If
    End Sub
    Private Sub ActiveActionPagesDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ActiveActionPagesDataGridView.CellContentClick
        ClickCheckBox(sender, e)
    End Sub
End Class
