''' <summary>
''' A dialog that edits a form field's option datasource, held in the public src string. The caller
''' sets src and DisplayName before Load, which picks one of four modes from src's shape: SQL, a
''' static JSON list, a lookup-table query builder or free text. Load also fills the pickers from
''' FormHome's ActiveTables, QuickControleOptionDatasourc and ActActionPage. On OK, Button1 rebuilds
''' src from the checked mode and sets DialogResult, so the caller reads src afterwards. Both the
''' lookup builder and custom SQL containing "$search_text" can set FormHome.ActActionFormField's
''' FormTag to "Select" and turn on UseCustomSelect.
''' </summary>
Public Class FormFieldDatasource
    ''' <summary>
    ''' Parsed only in Load and rewritten on OK; it stays unchanged when free-text mode is empty or
    ''' the lookup builder lacks a table or field.
    ''' </summary>
    Public src As String = ""
    ''' <summary>
    ''' Only tested for the case-sensitive substring "Select", which decides whether the ajax search
    ''' panel is shown.
    ''' </summary>
    Public DisplayName As String = ""
    Private Sub FormFieldDatasource_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any exception during loading is swallowed, so the dialog opens with whatever had been
        ' filled before the failure.
        Try
            Dim fields As New List(Of String)
            fields.Add("select")
            fields.Add("textbox")
            fields.Add("radio")
            fields.Add("checkbox")
            ' The dynamic-select panel shows only when the field's lowercased tag is one of these
            ' four and the whole-page tab is at index 0. The ajax panel follows DisplayName alone,
            ' so tag "Radio" on tab 0 with DisplayName "Gender" shows only the dynamic panel.
            If fields.Contains(FormHome.ActActionFormField.FormTag.ToLower) And FormHome.TabControlWholePage.SelectedIndex = 0 Then
                If DisplayName.Contains("Select") Then
                    PanelAjaxSearch.Visible = True
                    PanelDynamicSelect.Visible = True
                Else
                    PanelAjaxSearch.Visible = False
                    PanelDynamicSelect.Visible = True
                End If
            Else
                If DisplayName.Contains("Select") Then
                    PanelAjaxSearch.Visible = True
                    PanelDynamicSelect.Visible = False
                Else
                    PanelAjaxSearch.Visible = False
                    PanelDynamicSelect.Visible = False
                End If
            End If
            ' Detection order matters: SQL is tested first, then a JSON array by a leading "[",
            ' and anything else is free text. An empty src checks no radio button.
            If src <> "" Then
                If FormHome.IsSqlQuery(src) Or src.Contains("$sqltext") Then
                    RadioButton3.Checked = True
                    Dim sql As SqlQuery = FormHome.ParseSqlQuery(src)
                    FormSqlEditor1.sqleditor_fctb.Text = sql.Text
                    FormSqlEditor1.SqlParamEditor.Text = sql.Params
                ElseIf src.Trim.StartsWith("[") Then
                    RadioButton1.Checked = True
                    Try
                        Dim ajsonObj = Newtonsoft.Json.JsonConvert.DeserializeObject(src)
                        Dim v, l As String
                        v = ""
                        l = ""
                        ' Each item is split on ":" into value and label. For example, "1:One"
                        ' gives 1/One, "M:" gives M/M and ":Yes" gives Yes/Yes. Only the first two
                        ' parts are used, and items without a colon add no row.
                        For Each itm In ajsonObj
                            v = itm.ToString()
                            l = v
                            If v.Contains(":") Then
                                Dim arrVl = v.Split(":")
                                l = arrVl(1)
                                v = arrVl(0)
                                If v <> "" And l = "" Then
                                    l = v
                                ElseIf v = "" And l <> "" Then
                                    v = l
                                End If
                                DataGridView1.Rows.Add(New String() {v, l})
                            End If
                        Next
                    Catch ex As Exception
                        ' A deserialization error is reported here, and rows added before a later
                        ' failure stay in the grid.
                        MsgBox(ex.Message)
                    End Try
                Else
                    RadioButton4.Checked = True
                    RichTextBox1.Text = src
                End If
            End If

            ' The leading blank entry lets the table selection be emptied, which
            ' TableListComboBox_SelectedIndexChanged ignores.
            TableListComboBox.Items.Clear()
            TableListComboBox.Items.Add("")
            For Each tbl In FormHome.ActiveTables
                TableListComboBox.Items.Add(tbl.Name)
            Next
            ComboBoxJsonCustomList.Items.Clear()
            For Each jsonListName In FormHome.QuickControleOptionDatasourc
                ComboBoxJsonCustomList.Items.Add(jsonListName)
            Next

            ' This list is appended to without clearing. It holds add-page fields when the page
            ' type is "add" and edit-page fields when it is "edit", so any other type leaves only
            ' the blank.
            ComboBoxDependentField.Items.Add("")
            If Not FormHome.ActActionPage Is Nothing Then
                For Each frmFIeld In FormHome.ActActionPage.FormFields
                    If frmFIeld.AddPage And (FormHome.ActActionPage.Type.ToLower = "add") Then
                        ComboBoxDependentField.Items.Add(frmFIeld.FieldName)
                    ElseIf frmFIeld.EditPage And (FormHome.ActActionPage.Type.ToLower = "edit") Then
                        ComboBoxDependentField.Items.Add(frmFIeld.FieldName)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub TableListComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TableListComboBox.SelectedIndexChanged
        Try

            Dim tableName As String = TableListComboBox.SelectedItem
            If Not tableName Is Nothing And tableName <> "" Then
                ' The name match is case-insensitive. When no table matches, reading Fields throws
                ' and the catch leaves every field combo as it was.
                Dim tblFields = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name.ToLower = tableName.ToLower).Fields
                TableFieldListCombox.Items.Clear()
                ' Order-by and linked-field lists start with a blank so they stay optional, while
                ' the value and label lists have none.
                TableFieldListOrderByCombox.Items.Clear()
                TableFieldListOrderByCombox.Items.Add("")
                TableFieldLabelListCombox.Items.Clear()
                ComboBoxLinkedField.Items.Clear()
                ComboBoxLinkedField.Items.Add("")
                For Each tblField In tblFields
                    TableFieldListCombox.Items.Add(tblField.FieldName)
                    TableFieldLabelListCombox.Items.Add(tblField.FieldName)
                    TableFieldListOrderByCombox.Items.Add(tblField.FieldName)
                    ComboBoxLinkedField.Items.Add(tblField.FieldName)
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Both checks run before any mode is handled, and exiting here keeps the dialog open
        ' without a DialogResult.
        If CheckBoxDynamicList.Checked And ComboBoxDependentField.Text = "" Then
            MsgBox("Please select dependent look up field if you want to use dynamic list selection")
            Exit Sub
        End If
        If CheckBoxDynamicList.Checked And ComboBoxLinkedField.Text = "" Then
            MsgBox("Please select linked field if you want to use dynamic list selection")
            Exit Sub
        End If
        Dim fld As New List(Of String)
        If RadioButton1.Checked Then
            ' Rows whose value is empty or Nothing, including the grid's new row, are skipped.
            ' Value "1" with label "One" becomes "1:One", and the list serializes to ["1:One"],
            ' the shape Load parses back.
            For Each r As DataGridViewRow In DataGridView1.Rows
                If r.Cells(0).Value <> "" Then
                    Dim v As String = r.Cells(0).Value
                    Dim lbl As String = r.Cells(1).Value
                    fld.Add(v & ":" & lbl)
                End If
            Next
            src = Newtonsoft.Json.JsonConvert.SerializeObject(fld)
        ElseIf RadioButton2.Checked Then
            SetSrcQuery()
        ElseIf RadioButton3.Checked Then
            Dim txt = FormSqlEditor1.sqleditor_fctb.Text
            Dim scl As New SqlQuery(txt, FormSqlEditor1.SqlParamEditor.Text)
            src = scl.ToString
            ' Custom SQL using "$search_text" is treated as an ajax search, so the field is
            ' switched to a custom select.
            If txt.Contains("$search_text") Then
                FormHome.ActActionFormField.FormTag = "Select"
                FormHome.ActActionFormField.SelectProperties.UseCustomSelect = True
            End If
        ElseIf RadioButton4.Checked Then
            ' An empty text box leaves src as it was.
            If RichTextBox1.Text <> "" Then
                src = RichTextBox1.Text
            End If
        End If
        ' The dialog returns OK even when SetSrcQuery only showed its message and left src
        ' unchanged.
        DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Builds a SELECT from the table, value, label and order-by pickers, wraps it with parameters
    ''' in a SqlQuery and stores its string form in src. With table users, value id, label name and
    ''' order name ASC, the plain case gives "SELECT id AS value,name AS label FROM users ORDER BY
    ''' name ASC".
    ''' </summary>
    Sub SetSrcQuery()
        If TableFieldListCombox.Text <> "" And TableListComboBox.Text <> "" Then

            Dim script As New SqlQuery("", "")
            Dim dstnct As String = ""
            Dim ordby As String = ""
            ' The padding spaces yield "SELECT  DISTINCT id", where the doubled space does not
            ' change the query.
            If CheckBox1.Checked Then
                dstnct = " DISTINCT "
            End If
            If TableFieldListOrderByCombox.Text <> "" Then
                ordby = " ORDER BY " & TableFieldListOrderByCombox.Text
                If TableFieldListOrderTypeCombox.Text <> "" Then
                    ordby = ordby & " " & TableFieldListOrderTypeCombox.Text
                End If
            End If
            Dim lblField As String = TableFieldLabelListCombox.Text
            If lblField <> "" Then
                lblField = "," & lblField & " AS label"
            End If

            ' The ajax lookup searches the label field, or the value field if no label is set,
            ' binds ? to the quoted "%$search_text%" parameter and returns at most 10 rows. It
            ' also forces the field to a custom select.
            If CheckBoxAjaxLookUp.Checked Then
                Dim searchField = TableFieldLabelListCombox.Text
                If searchField = "" Then
                    searchField = TableFieldListCombox.Text
                End If
                src = "SELECT " & dstnct & TableFieldListCombox.Text & " AS value" & lblField & " FROM " & TableListComboBox.Text & " WHERE " & searchField & " LIKE ?" & ordby & " LIMIT 0,10"
                FormHome.ActActionFormField.FormTag = "Select"
                FormHome.ActActionFormField.SelectProperties.UseCustomSelect = True
                script.Params = """%$search_text%"""
                script.Text = src
            ElseIf CheckBoxDynamicList.Checked Then
                Dim linkedField As String = ComboBoxLinkedField.Text
                Dim dependentField As String = ComboBoxDependentField.Text
                src = "SELECT " & dstnct & TableFieldListCombox.Text & " AS value" & lblField & " FROM " & TableListComboBox.Text
                If linkedField <> "" And dependentField <> "" Then
                    src = src & " WHERE " & linkedField & "= ?"
                End If
                src = src & ordby
                script.Params = "$lookup_" & dependentField
                script.Text = src
            Else
                src = "SELECT " & dstnct & TableFieldListCombox.Text & " AS value" & lblField & " FROM " & TableListComboBox.Text & ordby
                script.Text = src
            End If
            ' Every earlier src assignment is intermediate, because src always ends as the
            ' serialized SqlQuery.
            src = script.ToString
            Exit Sub
        ElseIf TableFieldListCombox.Text <> "" Or TableListComboBox.Text <> "" Then
            MsgBox("Please Select a Table And a Table Field List")
        End If
    End Sub

    ''' <summary>
    ''' Each of the four radio handlers shows only its own group box; GroupBox1 holds the free-text
    ''' editor.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            ActiveFieldStaticDatasourceGroupBox1.Visible = True
            ActiveFieldLookuptableDatasourceGroupBox1.Visible = False
            ActiveFieldSQLDatasourceGroupBox1.Visible = False
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            ActiveFieldStaticDatasourceGroupBox1.Visible = False
            ActiveFieldLookuptableDatasourceGroupBox1.Visible = True
            ActiveFieldSQLDatasourceGroupBox1.Visible = False
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            ActiveFieldStaticDatasourceGroupBox1.Visible = False
            ActiveFieldLookuptableDatasourceGroupBox1.Visible = False
            ActiveFieldSQLDatasourceGroupBox1.Visible = True
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            ActiveFieldStaticDatasourceGroupBox1.Visible = False
            ActiveFieldLookuptableDatasourceGroupBox1.Visible = False
            ActiveFieldSQLDatasourceGroupBox1.Visible = False
            GroupBox1.Visible = True
        End If
    End Sub

    Private Sub ComboBoxJsonCustomList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxJsonCustomList.SelectedIndexChanged
        If ComboBoxJsonCustomList.Text <> "" Then
            ' The path is SystemSampleCodesDirectory plus "optionlist\" plus the lowercased list
            ' name and ".json". A missing file clears the text, and the loaded text becomes src on
            ' OK in free-text mode.
            Dim jsonFile = FormHome.SystemSampleCodesDirectory & "optionlist\" & ComboBoxJsonCustomList.Text.ToLower & ".json"
            If My.Computer.FileSystem.FileExists(jsonFile) Then
                RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(jsonFile)
            Else
                RichTextBox1.Text = ""
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Editing starts on the first click, with the cell's content selected.
        DataGridView1.BeginEdit(True)
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Empty cells compare equal to "" even when Nothing. Typing the value "red apple" with no
        ' label fills the label with "Red Apple", and typing a label with no value copies it. The
        ' row used is CurrentRow rather than e.RowIndex.
        If e.ColumnIndex = 0 And DataGridView1.CurrentRow.Cells(1).Value = "" Then
            DataGridView1.CurrentRow.Cells(1).Value = StrConv(DataGridView1.CurrentRow.Cells(0).Value, VbStrConv.ProperCase)
        ElseIf e.ColumnIndex = 1 And DataGridView1.CurrentRow.Cells(0).Value = "" Then
            DataGridView1.CurrentRow.Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value
        End If
    End Sub

    Private Sub CheckBoxDynamicList_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDynamicList.CheckedChanged
        ' Dynamic list and ajax lookup exclude each other, and each unchecks the other.
        If CheckBoxDynamicList.Checked Then
            GroupBoxDynamicList.Visible = True
            CheckBoxAjaxLookUp.Checked = False
        Else
            GroupBoxDynamicList.Visible = False
        End If
    End Sub

    Private Sub CheckBoxAjaxLookUp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAjaxLookUp.CheckedChanged
        If CheckBoxAjaxLookUp.Checked Then
            ' Unchecking ajax does not re-show the dynamic-list group; only re-checking the
            ' dynamic list does.
            GroupBoxDynamicList.Visible = False
            CheckBoxDynamicList.Checked = False
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Moves the builder's query into the SQL editor and switches to SQL mode, whose radio
        ' handler shows the SQL group. src changes at once, and an incomplete builder leaves the
        ' previous src to be loaded instead.
        SetSrcQuery()
        If FormHome.IsSqlQuery(src) Then
            Dim sql As SqlQuery = FormHome.ParseSqlQuery(src)
            FormSqlEditor1.sqleditor_fctb.Text = sql.Text
            FormSqlEditor1.SqlParamEditor.Text = sql.Params
        Else
            FormSqlEditor1.sqleditor_fctb.Text = src
        End If
        RadioButton3.Checked = True
    End Sub
End Class
