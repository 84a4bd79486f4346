' A dialog for building a list of table joins against the home form's active table and applying
' them to the active action page. The caller supplies JoinList, which the form edits in place.
' Selecting an entry binds its join type, fields and alias to the editor controls, refills the
' field pickers and regenerates a preview SELECT statement. On OK, incomplete joins are dropped,
' fields from joins that are gone are removed, and columns of each joined table are added to the
' page's list or view fields.
Imports Newtonsoft
Imports Newtonsoft.Json

Public Class FormJoinTableModel
    ''' <summary>
    ''' Supplied by the caller and changed in place; position i in this list matches item i in
    ''' AllTableJoined, which RemoveAt and the selection handler rely on.
    ''' </summary>
    Public JoinList As List(Of JoinTableModel)
    ''' <summary>
    ''' The entry currently bound to the editor controls, set by the selection handler and read when
    ''' the alias is changed.
    ''' </summary>
    Private ActiveObj As JoinTableModel
    Private Sub FormPageSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateJoinListbox()
        For Each i As DBTable In FormHome.ActiveTables
            AllTableList.Items.Add(i.Name)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the joined-table listbox from JoinList, showing table names only, so a table joined
    ''' twice appears twice. Selecting index 0 raises the selection handler, which rebinds the
    ''' editors; any exception here is swallowed.
    ''' </summary>
    Private Sub UpdateJoinListbox()
        Try
            AllTableJoined.Items.Clear()
            For Each i As JoinTableModel In JoinList
                AllTableJoined.Items.Add(i.Table)
            Next

            If AllTableJoined.Items.Count > 0 Then
                AllTableJoined.SelectedIndex = 0
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonAdd_Click() Handles ButtonAdd.Click
        If AllTableList.SelectedItem IsNot Nothing AndAlso Not AllTableList.SelectedItem.ToString = "" Then
            Dim TableName As String = AllTableList.SelectedItem.ToString
            ' Counts earlier joins of the same table to propose a default alias, e.g. one existing
            ' join of Orders suggests "Orders2".
            Dim AliaseCount As Integer = JoinList.FindAll(Function(d) d.Table = TableName).Count
            ' An alias is demanded when the table is the base table or is already joined, so its
            ' column references can be told apart in the SQL.
            If FormHome.ActTable.Name = TableName Or AliaseCount > 0 Then
                Dim str As String = InputBox(TableName + " table already exist in the joined table condition. Enter table alias to identify table", "Enter Table Alias", TableName & (AliaseCount + 1))

                ' A cancelled or blank InputBox returns empty text, so no entry is added in that
                ' case.
                If Not str.Trim = "" Then
                    Dim obj As New JoinTableModel(TableName, "", "")
                    obj.TableAlias = AppFunc.SanitizeStringVariable(str, "_")
                    JoinList.Add(obj)
                End If
            Else
                JoinList.Add(New JoinTableModel(TableName, "", ""))
            End If
            UpdateJoinListbox()
            ' Selects the newest entry; if the alias prompt was cancelled, this reselects the
            ' previous last entry, or -1 on an empty list.
            AllTableJoined.SelectedIndex = AllTableJoined.Items.Count - 1
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged() Handles AllTableJoined.SelectedIndexChanged
        Try
            If JoinList.Count > 0 Then
                Dim index As Integer = AllTableJoined.SelectedIndex
                If index >= 0 Then
                    ' Bindings are cleared first so the controls stop writing to the previously
                    ' selected entry before being bound to the new one.
                    TxtRightField.DataBindings.Clear()
                    TxtJoinType.DataBindings.Clear()
                    TxtLeftField.DataBindings.Clear()
                    TxtTableAlias.DataBindings.Clear()
                    TxtLeftField.Items.Clear()

                    TxtRightField.Items.Clear()
                    ActiveObj = JoinList(index)
                    ' OnPropertyChanged writes each edit straight into the model, so the preview
                    ' built from JoinList sees current values.
                    TxtJoinType.DataBindings.Add("Text", ActiveObj, "JoinType", True, DataSourceUpdateMode.OnPropertyChanged)
                    TxtLeftField.DataBindings.Add("Text", ActiveObj, "LeftField", True, DataSourceUpdateMode.OnPropertyChanged)
                    TxtRightField.DataBindings.Add("Text", ActiveObj, "RightField", True, DataSourceUpdateMode.OnPropertyChanged)
                    TxtTableAlias.DataBindings.Add("Text", ActiveObj, "TableAlias", True, DataSourceUpdateMode.OnPropertyChanged)

                    ' Left-field choices start with the base table's columns, qualified by the
                    ' base table name.
                    For Each item As TableField In FormHome.ActTable.Fields
                        TxtLeftField.Items.Add(FormHome.ActTable.Name + "." + item.FieldName)
                    Next

                    For Each item As JoinTableModel In JoinList
                        ' Compared by table name, so other joins of the same table under a
                        ' different alias are left out too. Each other table's columns are
                        ' followed by one blank item.
                        If item.Table <> ActiveObj.Table Then
                            Dim JoinTable As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(g) g.Name = item.Table)
                            For Each f As TableField In JoinTable.Fields
                                If item.TableAlias <> "" Then
                                    TxtLeftField.Items.Add(item.TableAlias + "." + f.FieldName)
                                Else
                                    TxtLeftField.Items.Add(JoinTable.Name + "." + f.FieldName)
                                End If
                            Next
                            TxtLeftField.Items.Add("")
                        End If
                    Next

                    ' Right-field choices are the selected join's own columns, qualified by its
                    ' alias when it has one, otherwise by table name.
                    Dim activeTable As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(g) g.Name = ActiveObj.Table)
                    If Not activeTable Is Nothing Then
                        For Each d As TableField In activeTable.Fields
                            If Not ActiveObj.TableAlias = "" Then
                                TxtRightField.Items.Add(ActiveObj.TableAlias + "." + d.FieldName)
                            Else
                                TxtRightField.Items.Add(activeTable.Name + "." + d.FieldName)
                            End If
                        Next
                    End If

                    ' Changing the alias is offered only for entries that already carry one.
                    If Not ActiveObj.TableAlias = "" Then
                        ButtonChangeTableAlias.Enabled = True
                    Else
                        ButtonChangeTableAlias.Enabled = False
                    End If

                    SetJoinStatementText()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the preview SQL from every entry that has both fields; others are skipped. Example:
    ''' table Orders, alias O, left Customers.Id, right O.CustomerId, blank type gives "INNER JOIN
    ''' Orders AS O ON Customers.Id=O.CustomerId".
    ''' </summary>
    Private Sub SetJoinStatementText() Handles TxtLeftField.SelectedIndexChanged, TxtRightField.SelectedIndexChanged
        Dim str As String = "SELECT * FROM " + FormHome.ActTable.Name + " " + vbCrLf
        Dim joinc As String = ""
        For Each item As JoinTableModel In JoinList
            Dim jointype As String = item.JoinType
            ' The INNER JOIN default exists only in the preview text; the stored JoinType stays
            ' empty.
            If jointype = "" Then jointype = "INNER JOIN"

            If item.LeftField <> "" And item.RightField <> "" Then
                If Not item.TableAlias = "" Then
                    joinc += jointype + " " + item.Table + " AS " + item.TableAlias + " ON " + item.LeftField + "=" + item.RightField + " " + vbCrLf
                Else
                    joinc += jointype + " " + item.Table + " ON " + item.LeftField + "=" + item.RightField + " " + vbCrLf
                End If
            End If

        Next
        str += joinc
        sqleditor_fctb.Text = str
    End Sub

    Private Sub TxtJoinType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtJoinType.SelectedIndexChanged
        ' The preview is rebuilt after WriteBindings so it reflects the join type just chosen.
        WriteBindings(sender)
        SetJoinStatementText()
    End Sub

    Private Sub ButtonOkay_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Answering No leaves the dialog open with JoinList untouched.
            If JoinList.Any(Function(d) d.LeftField = "" Or d.RightField = "") Then
                If MsgBox("Tables With No Left Field And Right Field Will Not Be Joined. Do You Want to Continue ? ", MsgBoxStyle.YesNo, "Incomplete Join Condition") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Incomplete joins are removed from the caller's list itself, not only from what gets
            ' applied.
            JoinList.RemoveAll(Function(d) d.LeftField = "" Or d.RightField = "")
            ' The active page's type, compared case-insensitively, decides whether list fields or
            ' view fields receive the joined columns.
            If FormHome.ActActionPage.Type.ToLower = "list" Then
                JoinActListPage()
            Else
                JoinActViewPage()
            End If
        Catch ex As Exception

        End Try

        ' OK is returned even if applying the joins threw, since the Catch is empty.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs in two passes: first drop join-derived view fields whose join is gone, then add any
    ''' joined column not yet present.
    ''' </summary>
    Private Sub JoinActViewPage()
        Dim FieldToRemove As New List(Of ActionViewField)
        For Each field As ActionViewField In FormHome.ActActionPage.ViewFields
            ' Only join-derived fields are candidates. One is kept when some join targets its
            ' parent table and some join's qualifier plus "_" prefixes its name; the two checks
            ' may match different joins.
            If field.ParentJoinTableName <> "" Then
                Dim HasListField As Boolean = JoinList.Exists(Function(d) field.FieldName.StartsWith(If(d.TableAlias <> "", d.TableAlias, d.Table) + "_"))
                Dim HasListJoin As Boolean = JoinList.Exists(Function(d) d.Table = field.ParentJoinTableName)
                If Not HasListJoin Then
                    FieldToRemove.Add(field)
                ElseIf HasListJoin And Not HasListField Then
                    FieldToRemove.Add(field)
                End If
            End If
        Next
        ' Removal happens after the scan because the list cannot change while it is enumerated.
        For Each field As ActionViewField In FieldToRemove
            FormHome.ActActionPage.ViewFields.Remove(field)
        Next

        ' Each column becomes qualifier_column with expression qualifier.column, e.g. alias O and
        ' column Total give "O_Total" and "O.Total". Existing names are skipped, so applying twice
        ' adds no duplicates.
        For Each jT As JoinTableModel In JoinList
            Dim JoinTable As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(l) l.Name = jT.Table)
            For Each col In JoinTable.Fields
                Dim tableQualifier As String = JoinTable.Name
                If Not jT.TableAlias = "" Then
                    tableQualifier = jT.TableAlias
                End If

                Dim HasListField As Boolean = FormHome.ActActionPage.ViewFields.Exists(Function(l) l.FieldName = tableQualifier + "_" + col.FieldName)
                Dim ListFieldName As String = col.FieldName
                If Not HasListField Then
                    ListFieldName = tableQualifier + "_" + ListFieldName

                    Dim newViewField As New ActionViewField(ListFieldName, JoinTable, FormHome.ActActionPage, False, JoinTable.Name)
                    newViewField.FieldExpression = tableQualifier + "." + col.FieldName
                    newViewField.FieldAlias = ListFieldName
                    FormHome.ActActionPage.ViewFields.Add(newViewField)
                End If
            Next
        Next

        ' Points the home form at the last field and refreshes its field binding.
        FormHome.ActActionFieldIndex = FormHome.ActActionPage.ViewFields.Count - 1
        FormHome.SetActActionFieldsDataSource()

    End Sub

    ''' <summary>
    ''' Same two passes as the view version, but every change is mirrored into the table's first
    ''' view page: removed list fields take same-named view fields with them, and each new list
    ''' field gets a matching view field.
    ''' </summary>
    Private Sub JoinActListPage()
        Dim viewPage As ActionPage
        Dim FieldToRemove As New List(Of ActionListField)
        For Each field As ActionListField In FormHome.ActActionPage.ListFields
            If field.ParentJoinTableName <> "" Then
                Dim HasListField As Boolean = JoinList.Exists(Function(d) field.FieldName.StartsWith(If(d.TableAlias <> "", d.TableAlias, d.Table) + "_"))
                Dim HasListJoin As Boolean = JoinList.Exists(Function(d) d.Table = field.ParentJoinTableName)
                If Not HasListJoin Then
                    FieldToRemove.Add(field)
                ElseIf HasListJoin And Not HasListField Then
                    FieldToRemove.Add(field)
                End If
            End If
        Next
        ' The first action page of the active table whose type is "view"; Nothing skips all
        ' mirroring.
        viewPage = FormHome.ActTable.ActionPages.FirstOrDefault(Function(g) g.Type.ToLower = "view")
        For Each field As ActionListField In FieldToRemove
            FormHome.ActActionPage.ListFields.Remove(field)
            If Not viewPage Is Nothing Then
                viewPage.ViewFields.RemoveAll(Function(d) d.FieldName = field.FieldName)
            End If
        Next

        For Each jT As JoinTableModel In JoinList
            Dim JoinTable As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(l) l.Name = jT.Table)
            For Each col In JoinTable.Fields
                Dim tableQualifier As String = JoinTable.Name
                If Not jT.TableAlias = "" Then
                    tableQualifier = jT.TableAlias
                End If

                Dim HasListField As Boolean = FormHome.ActActionPage.ListFields.Exists(Function(l) l.FieldName = tableQualifier + "_" + col.FieldName)
                Dim ListFieldName As String = col.FieldName
                If Not HasListField Then
                    ListFieldName = tableQualifier + "_" + ListFieldName

                    Dim newListField As New ActionListField(ListFieldName, JoinTable, FormHome.ActActionPage, False, JoinTable.Name)
                    newListField.FieldExpression = tableQualifier + "." + col.FieldName
                    newListField.FieldAlias = ListFieldName
                    FormHome.ActActionPage.ListFields.Add(newListField)

                    If Not viewPage Is Nothing Then
                        ' The mirrored view field gets the same name and expression but no
                        ' FieldAlias, unlike the list field.
                        Dim newViewField As New ActionViewField(ListFieldName, JoinTable, viewPage, False, JoinTable.Name)
                        newViewField.FieldExpression = tableQualifier + "." + col.FieldName
                        viewPage.ViewFields.Add(newViewField)
                    End If
                End If
            Next
        Next

        FormHome.ActActionFieldIndex = FormHome.ActActionPage.ListFields.Count - 1
        FormHome.SetActActionFieldsDataSource()
        If Not viewPage Is Nothing Then
            ' The view page receives the same list object, so later edits to JoinList also show
            ' there.
            viewPage.ViewPageProperty.Join = JoinList
        End If
    End Sub

    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
        If AllTableJoined.SelectedIndex > -1 Then
            ' The listbox index equals the JoinList position because UpdateJoinListbox rebuilds
            ' one from the other.
            JoinList.RemoveAt(AllTableJoined.SelectedIndex)
            UpdateJoinListbox()
        End If
    End Sub

    Private Sub AllTableList_DoubleClick(sender As Object, e As EventArgs) Handles AllTableList.DoubleClick
        ' Double-clicking an available table adds it exactly as the Add button does.
        ButtonAdd_Click()
    End Sub

    Private Sub TxtTableAlias_TextChanged(sender As Object, e As EventArgs) Handles TxtTableAlias.TextChanged

    End Sub
    Private Sub ButtonChangeTableAlias_Click(sender As Object, e As EventArgs) Handles ButtonChangeTableAlias.Click
        If ActiveObj Is Nothing Then Exit Sub
        ' The prompt is prefilled with the current alias, so pressing OK unchanged gives no
        ' change.
        Dim str As String = InputBox(ActiveObj.Table + " table already exist in the joined table condition. Enter table alias to identify table", "Enter Table Alias", ActiveObj.TableAlias)

        ' The new value is compared before sanitizing, so text that sanitizes to the old alias is
        ' still applied.
        If Not str.Trim = "" And Not ActiveObj.TableAlias = str.Trim Then
            Dim prevTableAlias As String = ActiveObj.TableAlias
            ActiveObj.TableAlias = AppFunc.SanitizeStringVariable(str.Trim, "_")
            For Each jI In JoinList
                ' Rewrites references in every join that use the old alias, keeping the column
                ' part: old "O", new "Ord" turns "O.Total" into "Ord.Total".
                If jI.LeftField.StartsWith(prevTableAlias + ".") Then
                    jI.LeftField = ActiveObj.TableAlias + jI.LeftField.Substring(jI.LeftField.IndexOf("."))
                End If

                If jI.RightField.StartsWith(prevTableAlias + ".") Then
                    jI.RightField = ActiveObj.TableAlias + jI.RightField.Substring(jI.RightField.IndexOf("."))
                End If
            Next
            ' Rerunning the selection handler rebuilds the pickers and bindings with the new alias
            ' and refreshes the preview.
            ListBox1_SelectedIndexChanged()
        End If
    End Sub
End Class
