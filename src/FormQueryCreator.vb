' Builds a SQL SELECT statement from a visual designer and previews its result. Choosing a table
' in ComboBox1 adds a QueryTable to Builder and hosts a FormQueryTable window for it in
' ContainerPanel. JoinTable records joins in JoinGraphList and draws dashed lines on ShapeCan.
' SetStatement rebuilds the output-field grid and the WHERE grid, which are bound to
' Builder.Fields and Builder.WhereStatements. SetCodeStatements turns Builder and JoinGraphList
' into SQL text in sqleditor_fctb, and the preview tab runs that text with a row limit. Load must
' run first, because it creates Builder and JoinGraphList and clears the panel, the lines and the
' table list.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Public Class FormQueryCreator
    Inherits Form

    ''' <summary>
    ''' Holds the query model: the added tables, the output field rows and the WHERE rows. Load
    ''' replaces it, and UpdateSelectedFields replaces it again when no table is left, which also
    ''' drops every WHERE row.
    ''' </summary>
    Public Builder As QueryBuilder
    ''' <summary>
    ''' Names offered in ComboBox1; a table is taken out of this list once added, so the combo lets
    ''' each table be added only once.
    ''' </summary>
    Public TableList As New List(Of String)

    ''' <summary>
    ''' One entry per drawn join line; stays Nothing until Load creates it, and SetCodeStatements
    ''' and UpdateLineDraw read it on every call.
    ''' </summary>
    Dim JoinGraphList As List(Of TableJoinGraph)
    Dim StopDesigner As Boolean = False
    ''' <summary>
    ''' Holds every join LineShape; Load re-parents it to ContainerPanel after clearing the panel's
    ''' controls.
    ''' </summary>
    Dim ShapeCan As New Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' Tab index seen before the current switch. SQL is regenerated only when leaving the designer
    ''' tab 0, so text edited by hand in the editor survives a switch from tab 1 to tab 2.
    ''' </summary>
    Dim PreviousActivePage As Integer = 0
    ''' <summary>
    ''' Choices for the FieldName and WHERE Field combo columns, rebuilt by
    ''' UpdateSelectedtableFieldsList; its first entry is always blank.
    ''' </summary>
    Dim Selectedfields As New List(Of String)
    ''' <summary>
    ''' Choices for the SortOrder column, "1" to "n", where n counts fields with a sort direction;
    ''' CellValueChanged rebuilds it.
    ''' </summary>
    Dim SortOrdercounter As New List(Of String) From {"1"}
    ''' <summary>
    ''' Sort directions offered; the blank entry means the field is not sorted.
    ''' </summary>
    Dim compr As New List(Of String) From {"", "ASC", "DESC"}
    ''' <summary>
    ''' Aggregate choices; the blank entry means none. Any non-blank value wraps the field as
    ''' VALUE(field) and sends WHERE rows that name that field's alias to HAVING.
    ''' </summary>
    Dim aggr As New List(Of String) From {"", "COUNT", "SUM", "AVG", "MAX", "MIN"}
    ''' <summary>
    ''' Appended to aggr on Load when the configured database is MySQL.
    ''' </summary>
    Dim mysqlfunc As New List(Of String) From {"MONTHNAME", "MONTH", "DAY", "HOUR", "MINUTE", "SECOND", "YEAR", "DAYNAME", "WEEK", "LENGTH", "LOWER", "UPPER", "QUARTER"}
    Public Property SqlText As String

    Private Sub TabControl1_SelectedIndexChanged1(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged


        ' Tab 2 is the result preview. Coming straight from the designer, it first regenerates the
        ' SQL so the preview matches the grids.
        If TabControl1.SelectedIndex = 2 Then
            If PreviousActivePage = 0 Then
                SetCodeStatements()
            End If

            Dim strQuery As String = sqleditor_fctb.Text
            ' Any occurrence of "limit" in the lowercased text, even inside a name, skips the cap.
            ' Otherwise "SELECT a FROM t;" becomes "SELECT a FROM t LIMIT 0 ,100" once the
            ' surrounding double quotes and the trailing semicolon are trimmed.
            If (Not strQuery.ToLower.Contains("limit")) Then
                strQuery = strQuery.Trim.Trim(Chr(34)).TrimEnd(";"c)
                strQuery &= " LIMIT 0 ,100"
            End If

            ' Text that FormHome.IsSqlQuery rejects is not run, and the grid keeps its previous
            ' result.
            If FormHome.IsSqlQuery(strQuery) Then
                Dim gdb As iDB = FormHome.GetSelectedDatabase
                Try

                    gdb.Connect()

                    Dim iReader = gdb.ExecuteReader(strQuery)
                    Dim dt As New DataTable
                    ' DataTable.Load reads every row from the reader before the grid is bound.
                    dt.Load(iReader)

                    ResultDataGridView.DataSource = dt

                Catch ex As Exception
                    ' On any failure the grid is emptied and the message shown. Finally closes the
                    ' connection whether or not the query ran.
                    ResultDataGridView.DataSource = Nothing
                    MessageBox.Show(ex.Message)
                Finally
                    gdb.Close()
                End Try

            End If


        ElseIf TabControl1.SelectedIndex = 1 Then
            ' Tab 1 shows the SQL editor; regenerate only when arriving from the designer, so hand
            ' edits made there are kept.
            If PreviousActivePage = 0 Then
                SetCodeStatements()
            End If
        ElseIf TabControl1.SelectedIndex = 0 Then

        End If
        ' Recorded after handling, so the next switch knows which tab it came from.
        PreviousActivePage = TabControl1.SelectedIndex
    End Sub


    ''' <summary>
    ''' Starts editing on the first click. For the combo columns in dropablesfields it also opens
    ''' the list at once. Errors, such as an editing control that is not a combo, are ignored.
    ''' </summary>
    Private Sub SelectedFieldsGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles SelectedFieldsGridView.CellClick
        Try

            If editablfields.Contains(e.ColumnIndex) = True Then
                Me.SelectedFieldsGridView.BeginEdit(False)
            ElseIf dropablesfields.Contains(e.ColumnIndex) = True Then
                Me.SelectedFieldsGridView.BeginEdit(False)
                Dim combox = DirectCast(Me.SelectedFieldsGridView.EditingControl, DataGridViewComboBoxEditingControl)
                combox.DroppedDown = True
            Else
                Me.SelectedFieldsGridView.BeginEdit(False)
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Column 1 (FieldName) is the one whose combo accepts typed text as well as list choices.
    ''' </summary>
    Dim editablfields As Integer() = {1}
    ''' <summary>
    ''' DropDown style turns the combo into a text box with a list, so a field expression not in
    ''' Selectedfields can be typed.
    ''' </summary>
    Private Sub SelectedFieldsGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles SelectedFieldsGridView.EditingControlShowing
        If editablfields.Contains(Me.SelectedFieldsGridView.CurrentCellAddress.X) Then
            Dim ccb As ComboBox = DirectCast(e.Control, ComboBox)
            If ccb IsNot Nothing Then
                ccb.DropDownStyle = ComboBoxStyle.DropDown
            End If
        End If
    End Sub
    ''' <summary>
    ''' A typed FieldName that is not among the combo items is added to both the editing control and
    ''' the column, then written to the cell, so the combo cell accepts it instead of raising
    ''' DataError. Such items last only until UpdateSelectedFields rebuilds the columns from
    ''' Selectedfields.
    ''' </summary>
    Private Sub SelectedFieldsGridView_Validating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles SelectedFieldsGridView.CellValidating
        If editablfields.Contains(e.ColumnIndex) Then
            Dim cell = DirectCast(DirectCast(sender, DataGridView).EditingControl, DataGridViewComboBoxEditingControl)
            If cell IsNot Nothing Then
                Dim gridView = cell.EditingControlDataGridView
                Dim value As Object = cell.Text
                If cell.Items.IndexOf(value) = -1 Then
                    cell.Items.Add(value)
                    Dim column = DirectCast(gridView.Columns(gridView.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)
                    If column IsNot Nothing Then
                        column.Items.Add(value)
                    End If
                    gridView.CurrentCell.Value = value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Indexes of the Aggregate, Sort and SortOrder columns, in the order UpdateSelectedFields adds
    ''' them.
    ''' </summary>
    Dim dropablesfields As Integer() = {3, 5, 6}
    ''' <summary>
    ''' Same click behaviour as the field grid, using the WHERE grid's own column index sets.
    ''' </summary>
    Private Sub WhereGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles WhereGridView.CellClick
        Try
            If editablwheres.Contains(e.ColumnIndex) Then
                Me.WhereGridView.BeginEdit(False)
            ElseIf dropableswheres.Contains(e.ColumnIndex) Then
                Me.WhereGridView.BeginEdit(False)
                Dim combox = DirectCast(Me.WhereGridView.EditingControl, DataGridViewComboBoxEditingControl)
                combox.DroppedDown = True
            Else
                Me.WhereGridView.BeginEdit(False)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Column 0 (Field) of the WHERE grid accepts typed expressions.
    ''' </summary>
    Dim editablwheres As Integer() = {0}
    Private Sub WhereGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles WhereGridView.EditingControlShowing
        If editablwheres.Contains(Me.WhereGridView.CurrentCellAddress.X) Then
            Dim ccb As ComboBox = DirectCast(e.Control, ComboBox)
            If ccb IsNot Nothing Then
                ccb.DropDownStyle = ComboBoxStyle.DropDown
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps typed WHERE field text by adding it to the combo items, as the field-grid handler
    ''' does.
    ''' </summary>
    Private Sub WhereGridView_Validating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles WhereGridView.CellValidating
        If editablwheres.Contains(e.ColumnIndex) Then
            Dim cell = DirectCast(DirectCast(sender, DataGridView).EditingControl, DataGridViewComboBoxEditingControl)
            If cell IsNot Nothing Then
                Dim gridView = cell.EditingControlDataGridView
                Dim value As Object = cell.Text
                If cell.Items.IndexOf(value) = -1 Then
                    cell.Items.Add(value)
                    Dim column = DirectCast(gridView.Columns(gridView.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)
                    If column IsNot Nothing Then
                        column.Items.Add(value)
                    End If
                    gridView.CurrentCell.Value = value
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Prefixes a column with a table alias: ("id", "c") gives "c.id". A blank or whitespace-only
    ''' alias returns the name unchanged.
    ''' </summary>
    Function SetFieldAlias(ByVal field As String, Optional ByVal talias As String = "") As String

        If talias.Trim <> "" Then
            Return talias & "." & field
        Else
            Return field
        End If
    End Function


    ''' <summary>
    ''' Produces a FROM/JOIN item: ("customer", "c") gives "customer AS c"; a blank alias leaves the
    ''' bare table name.
    ''' </summary>
    Function SetTableAlias(ByVal table As String, Optional ByVal talias As String = "") As String
        If talias.Trim <> "" Then
            Return table & " AS " & talias
        Else
            Return table
        End If
    End Function

    ''' <summary>
    ''' Indexes of the Comparator and Operand columns of the WHERE grid.
    ''' </summary>
    Dim dropableswheres As Integer() = {1, 3}


    ''' <summary>
    ''' Assembles the SELECT text from Builder.Fields, Builder.WhereStatements, Builder.Tables and
    ''' JoinGraphList, then writes it to the editor. Any exception leaves the editor text as it was.
    ''' </summary>
    Public Sub SetCodeStatements()
        Try
            Dim CodeStatement As String = "SELECT "


            Dim FieldStatement As String = ""
            Dim WhereStatement As String = ""
            Dim HavingStatement As String = ""
            Dim GroupByStatement As String = ""
            Dim JoinTableStatement As String = ""
            Dim OrderByStatement As String = ""

            Dim OrderList As New List(Of String)
            For Each field As QueryFieldExpression In Builder.Fields
                ' Blank rows, such as the two padding rows, and rows with Output unchecked add
                ' nothing to the select list, GROUP BY or ORDER BY.
                If field.FieldName <> "" And field.Output = True Then
                    Dim FinalFieldName As String = field.FieldName
                    Dim Falias As String = ""
                    If field.FieldAlias.Trim <> "" Then
                        Falias = " AS " & field.FieldAlias
                    End If
                    ' Example: FieldName "o.total", Aggregate "SUM" and alias "tot" give
                    ' "SUM(o.total) AS tot".
                    If field.Aggregate <> "" Then
                        FinalFieldName = field.Aggregate & "(" & FinalFieldName & ")" & Falias
                    Else
                        FinalFieldName = FinalFieldName & Falias
                    End If
                    FieldStatement &= FinalFieldName & ", "

                    ' GROUP BY names the alias when one is set, else the field expression itself.
                    If field.GroupBy = True Then
                        If field.FieldAlias.Trim <> "" Then
                            GroupByStatement &= field.FieldAlias & ", "
                        Else
                            GroupByStatement &= field.FieldName & ", "
                        End If
                    End If

                    If field.OrderBy <> "" Then
                        ' Sort keys are encoded as "position-direction-name", e.g. "1-ASC-c.name",
                        ' and sorted by the number before the first hyphen. A name
                        ' containing a hyphen is cut at that hyphen when split back.
                        OrderList.Add(field.OrderPosition & "-" & field.OrderBy & "-" & field.FieldName)
                    End If
                End If

            Next

            '        ORDER BY column1, column2, ... ASC|DESC;
            For Each order As String In From i In OrderList Order By Val(i.Split("-"c)(0))

                ' Index 1 is the direction and index 2 the name, so "2-DESC-o.total" adds "o.total
                ' DESC, ". Val makes "10" sort after "2", and an empty position gives Val 0, which
                ' sorts first.
                Dim orditems = order.Split("-")
                OrderByStatement &= orditems(2) & " " & orditems(1) & ", "

            Next
            ' Trim drops the trailing space, then Trim(",") drops the trailing comma: "a, b, "
            ' becomes "a, b". The leading tab only indents the text.
            FieldStatement = Chr(9) & FieldStatement.Trim.Trim(",")


            For Each where As WhereCondition In Builder.WhereStatements
                If where.Field <> "" Then
                    ' An empty value compares against the empty string literal ''.
                    Dim compareValue As String = "''"
                    If where.Value <> "" Then
                        compareValue = where.Value
                    End If
                    Dim linetext As String = ""

                    ' LIKE forms put the value where "..." stands, then a quote is inserted after
                    ' the last "LIKE " and another appended. "NOT LIKE %...%" with value ab gives
                    ' "NOT LIKE '%ab%'". This path uses the raw Value, so an empty value yields
                    ' '%%'.
                    If where.Comparator.Contains("...") Then
                        linetext = where.Comparator.Replace("...", where.Value)
                        linetext = linetext.Insert(linetext.LastIndexOf("LIKE") + 5, "'") & "'"

                    Else
                        ' Matches both "IN" and "NOT IN". A value already starting with "(" is
                        ' used as is; otherwise "1,2" becomes "IN ( 1,2 )".
                        If where.Comparator.Contains("IN") Then
                            If where.Value.Trim.StartsWith("(") Then
                                linetext = " " & where.Comparator & " " & compareValue
                            Else
                                linetext = where.Comparator & " ( " & compareValue & " )"
                            End If

                        Else
                            ' Other comparators, BETWEEN included, take the value verbatim, so
                            ' text literals must carry their own quotes, for example 'x' or 1 AND
                            ' 5.
                            linetext = where.Comparator & " " & compareValue
                        End If

                    End If

                    ' Trims the condition and sets it off with exactly one space on each side.
                    linetext = " " & linetext.Trim & " "

                    Dim wfieldname As String = where.Field
                    ' A WHERE row whose Field equals the alias of an aggregated output field goes
                    ' to HAVING; a row naming the raw field expression stays in WHERE. Example:
                    ' alias "tot" on SUM(o.total) with "> 5" gives HAVING (tot > 5).
                    Dim sfield = Builder.Fields.FirstOrDefault(Function(o) o.FieldAlias = wfieldname)
                    Dim aggr As String = ""
                    If (sfield IsNot Nothing) Then
                        aggr = sfield.Aggregate
                    End If
                    'if aggregated set in having
                    If aggr <> "" Then
                        ' Each condition is written as " (field cond) OPERAND"; a row's operand
                        ' joins it to the following row.
                        HavingStatement &= " (" & where.Field & " " & linetext & ") " & where.Operand
                    Else
                        WhereStatement &= " (" & where.Field & " " & linetext & ") " & where.Operand
                    End If


                End If
            Next

            If WhereStatement <> "" Then
                ' Cutting just after the last ")" drops the final row's dangling operand: " (a =
                ' 1) AND (b = 2) OR" becomes " (a = 1) AND (b = 2)".
                WhereStatement = WhereStatement.Substring(0, WhereStatement.LastIndexOf(")") + 1)
                WhereStatement = " WHERE " & WhereStatement

            End If

            If (HavingStatement <> "") Then
                HavingStatement = HavingStatement.Substring(0, HavingStatement.LastIndexOf(")") + 1)
                HavingStatement = " Having " & HavingStatement
            End If

            ' Removes the trailing ", " left by the loop; GROUP BY below is trimmed the same way.
            OrderByStatement = OrderByStatement.TrimEnd.Trim(",")
            If OrderByStatement <> "" Then
                OrderByStatement = " ORDER BY " & OrderByStatement
            End If

            GroupByStatement = GroupByStatement.TrimEnd.Trim(",")
            If GroupByStatement <> "" Then
                GroupByStatement = " GROUP BY " & GroupByStatement
            End If


            Dim JoinTableConstrain As String = ""


            ' With no table added, the editor is cleared rather than given a SELECT without a
            ' FROM.
            If (Builder.Tables.Count >= 1) Then
                Dim TableStatement As String = ""

                ' With joins, the first graph's MainTable alone is placed in FROM, and every other
                ' table enters through JOIN.
                If JoinGraphList.Count > 0 Then
                    Dim mainjointable = JoinGraphList.First()

                    TableStatement &= Chr(9) & SetTableAlias(mainjointable.MainTable.TableName, mainjointable.MainTable.TableAlias) & ","

                    Dim jointables As New List(Of String)
                    For Each jgraph As TableJoinGraph In JoinGraphList

                        Dim TA As QueryTable = jgraph.MainTable
                        Dim TB As QueryTable = jgraph.LeftTable

                        ' jointables records names already in the query. A graph whose two tables
                        ' are both present adds no JOIN, so its ON condition is not emitted.
                        If jointables.Contains(TA.TableName) And jointables.Contains(TB.TableName) Then

                        Else
                            Dim tname As String = ""
                            ' When TB is new it is joined; otherwise TA is joined. Either way the
                            ' ON clause keeps the graph's direction, so graphs (A,B) then (C,B)
                            ' give "JOIN C AS c ON c.x=b.y".
                            If Not jointables.Contains(TB.TableName) Then
                                tname = SetTableAlias(TB.TableName, TB.TableAlias)
                                JoinTableConstrain &= " JOIN " & tname & " ON " & SetFieldAlias(jgraph.FromField.FieldName, TA.TableAlias) & "=" & SetFieldAlias(jgraph.JoinField.FieldName, TB.TableAlias) & " "
                            ElseIf Not jointables.Contains(TA.TableName) Then
                                tname = SetTableAlias(TA.TableName, TA.TableAlias)
                                JoinTableConstrain &= " JOIN " & tname & " ON " & SetFieldAlias(jgraph.FromField.FieldName, TA.TableAlias) & "=" & SetFieldAlias(jgraph.JoinField.FieldName, TB.TableAlias) & " "
                            End If


                        End If
                        jointables.Add(TA.TableName)
                        jointables.Add(TB.TableName)
                    Next


                    ' Tables with no join line are appended as "JOIN table" with no ON clause,
                    ' which MySQL treats as a cross join.
                    For Each tbl In Builder.Tables
                        If Not jointables.Contains(tbl.TableName) Then
                            JoinTableConstrain &= " JOIN " & SetTableAlias(tbl.TableName, tbl.TableAlias) & " "
                        End If
                    Next

                Else

                    ' Without any join lines, all tables go comma-separated into FROM, for example
                    ' "customer AS c, orders AS o".
                    TableStatement = ""
                    For Each tbl In Builder.Tables
                        TableStatement &= Chr(9) & SetTableAlias(tbl.TableName, tbl.TableAlias) & ","
                    Next

                End If

                TableStatement = TableStatement.Trim.Trim(",")
                JoinTableConstrain = JoinTableConstrain.TrimEnd.Trim(",")


                ' Clauses are appended in the fixed order FROM, JOIN, WHERE, GROUP BY, HAVING,
                ' ORDER BY.
                CodeStatement &= FieldStatement & " FROM " & TableStatement

                If JoinTableConstrain <> "" Then
                    CodeStatement &= JoinTableConstrain
                End If

                If WhereStatement <> "" Then
                    CodeStatement &= WhereStatement
                End If

                If GroupByStatement <> "" Then
                    CodeStatement &= GroupByStatement
                End If

                If HavingStatement <> "" Then
                    CodeStatement &= HavingStatement
                End If

                If OrderByStatement <> "" Then
                    CodeStatement &= OrderByStatement
                End If
            Else
                CodeStatement = ""
            End If

            ' The designer result replaces whatever was in the editor, including hand edits.
            sqleditor_fctb.Text = CodeStatement

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Links a field of one added table to a field of another. It finds both QueryTables by
    ''' FieldTable and their FormQueryTable windows by the sanitized name set in
    ''' ButtonAddTable_Click. It replaces any line already joining that pair, builds a new
    ''' TableJoinGraph with the two row indexes and repositions all lines.
    ''' </summary>
    Public Sub JoinTable(ByVal MainField As QueryField, ByVal JoinField As QueryField)

        Try
            Dim MainTable = Builder.Tables.FirstOrDefault(Function(o) o.TableName = MainField.FieldTable)
            Dim JoinTable = Builder.Tables.FirstOrDefault(Function(o) o.TableName = JoinField.FieldTable)

            Dim Maintbname = FormHome.SanitizeString(MainTable.TableName)

            Dim Jointbname = FormHome.SanitizeString(JoinTable.TableName)

            Dim mfrm = CType(ContainerPanel.Controls(Maintbname), FormQueryTable)
            Dim jfrm = CType(ContainerPanel.Controls(Jointbname), FormQueryTable)


            Dim FromFieldIndex = MainTable.Fields.FindIndex(Function(o) o.FieldName = MainField.FieldName)
            Dim ToFieldIndex = JoinTable.Fields.FindIndex(Function(o) o.FieldName = JoinField.FieldName)

            ' Matches the pair in either direction, so each table pair keeps at most one join
            ' line.
            Dim ExistingGraph As TableJoinGraph = JoinGraphList.FirstOrDefault(Function(m) (m.FromTable.Name = Maintbname And m.JoinTable.Name = Jointbname) Or (m.FromTable.Name = Jointbname And m.JoinTable.Name = Maintbname))
            ' Removing the old line also resets the old rows' highlight to white before the graph
            ' leaves the list.
            If Not (IsNothing(ExistingGraph)) Then
                '   remove shape
                ShapeCan.Shapes.Remove(ExistingGraph.GraphImg)
                'set back fromfield color
                ExistingGraph.FromTable.DataGridViewDragDrop2.Rows(ExistingGraph.FromIndex).DefaultCellStyle.BackColor = Color.White
                'set back tofield color
                ExistingGraph.JoinTable.DataGridViewDragDrop2.Rows(ExistingGraph.JoinIndex).DefaultCellStyle.BackColor = Color.White

                JoinGraphList.Remove(ExistingGraph)

            End If


            Dim LineShape As New Microsoft.VisualBasic.PowerPacks.LineShape

            LineShape.BorderColor = Color.Black
            LineShape.BorderWidth = 3
            LineShape.BorderStyle = Drawing2D.DashStyle.Dash
            ' The LineShape is raised to the front before it joins ShapeCan.
            LineShape.BringToFront()
            LineShape.Parent = ShapeCan
            ' Pressing Delete while the line has focus removes the relationship through
            ' RemoveRelationship.
            AddHandler LineShape.KeyUp, AddressOf RemoveRelationship

            Dim newJoinGraph As New TableJoinGraph(mfrm, jfrm, FromFieldIndex, ToFieldIndex, LineShape)
            ' Tag points back to the graph, which is how RemoveRelationship finds what to remove
            ' from the key event's sender.
            LineShape.Tag = newJoinGraph
            newJoinGraph.MainTable = MainTable
            newJoinGraph.LeftTable = JoinTable
            newJoinGraph.FromField = MainField
            newJoinGraph.JoinField = JoinField
            JoinGraphList.Add(newJoinGraph)

            ' Places the new line on the current table window positions.
            UpdateLineDraw()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes every join line touching the table; each lookup runs after the previous
    ''' graph has left the list, so it finds a different one.
    ''' </summary>
    Public Sub DeleteJoinGraph(ByVal tablename As Object)

        Try


            ' Table names are compared through FormHome.SanitizeString, matching how the child
            ' windows were named when added.
            Dim ExistingGraph As TableJoinGraph = JoinGraphList.FirstOrDefault(Function(m) (m.FromTable.Name = FormHome.SanitizeString(tablename)) Or (m.JoinTable.Name = FormHome.SanitizeString(tablename)))

            If Not (IsNothing(ExistingGraph)) Then
                '   remove shape
                ShapeCan.Shapes.Remove(ExistingGraph.GraphImg)


                JoinGraphList.Remove(ExistingGraph)

                'set back fromfield color
                ExistingGraph.FromTable.DataGridViewDragDrop2.Rows(ExistingGraph.FromIndex).DefaultCellStyle.BackColor = Color.White
                'set back tofield color
                ExistingGraph.JoinTable.DataGridViewDragDrop2.Rows(ExistingGraph.JoinIndex).DefaultCellStyle.BackColor = Color.White
            End If

            Dim ExistingGraphJoin As TableJoinGraph = JoinGraphList.FirstOrDefault(Function(m) (m.JoinTable.Name = FormHome.SanitizeString(tablename)) Or (m.FromTable.Name = FormHome.SanitizeString(tablename)))

            Do While Not (IsNothing(ExistingGraphJoin))
                '   remove shape
                ShapeCan.Shapes.Remove(ExistingGraphJoin.GraphImg)

                'set back tofield color
                ExistingGraphJoin.JoinTable.DataGridViewDragDrop2.Rows(ExistingGraphJoin.JoinIndex).DefaultCellStyle.BackColor = Color.White

                'set back fromfield color
                ExistingGraphJoin.FromTable.DataGridViewDragDrop2.Rows(ExistingGraphJoin.FromIndex).DefaultCellStyle.BackColor = Color.White

                'remove join graph
                JoinGraphList.Remove(ExistingGraphJoin)

                ExistingGraphJoin = JoinGraphList.FirstOrDefault(Function(m) (m.JoinTable.Name = FormHome.SanitizeString(tablename)) Or (m.FromTable.Name = FormHome.SanitizeString(tablename)))
            Loop

            ' Repositions the remaining lines, then rebuilds the grids so field choices no longer
            ' list removed joins.
            UpdateLineDraw()

            SetStatement()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RemoveRelationship(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            ' 46 is the Delete key code. Other keys do nothing.
            If e.KeyValue() = 46 Then

                Dim ExistingGraph As TableJoinGraph = sender.Tag

                ShapeCan.Shapes.Remove(ExistingGraph.GraphImg)

                JoinGraphList.Remove(ExistingGraph)

                'set back tofield color
                ExistingGraph.JoinTable.DataGridViewDragDrop2.Rows(ExistingGraph.JoinIndex).DefaultCellStyle.BackColor = Color.White
                'set back fromfield color
                ExistingGraph.FromTable.DataGridViewDragDrop2.Rows(ExistingGraph.FromIndex).DefaultCellStyle.BackColor = Color.White


                ' Only the lines are redrawn; the SQL text changes the next time it is regenerated
                ' from the designer.
                UpdateLineDraw()
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Positions for the first four table windows in a 2x2 layout; later windows keep their default
    ''' location.
    ''' </summary>
    Dim locationPoint As Point() = {New Point(20, 20), New Point(220, 20), New Point(20, 300), New Point(220, 300)}

    ''' <summary>
    ''' Resets the whole designer: tab, editor, grids, join lines, child windows and table list.
    ''' Opening the form again starts from an empty query.
    ''' </summary>
    Private Sub FormQueryCreator_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' The Contains check keeps a repeated Load on the same instance from appending the
            ' MySQL functions twice.
            If (FormHome.SystemConfig.DatabaseType = DBType.MYSQL And (aggr.Contains("MONTHNAME") = False)) Then
                aggr.AddRange(mysqlfunc)
            End If

            TabControl1.SelectedIndex = 0

            PreviousActivePage = 0
            sqleditor_fctb.Text = ""

            WhereGridView.DataSource = Nothing
            SelectedFieldsGridView.DataSource = Nothing


            JoinGraphList = New List(Of TableJoinGraph)
            ShapeCan.Shapes.Clear()
            ContainerPanel.Controls.Clear()

            TableList.Clear()

            For Each tbl As DBTable In FormHome.ActiveTables

                ' Entries whose Type is "customview" are never offered as tables.
                If tbl.Type <> "customview" Then
                    TableList.Add(tbl.Name)
                End If
            Next
            ' Controls.Clear above also removed the ShapeContainer, so it is attached again. It
            ' therefore occupies one slot of ContainerPanel.Controls before any table window.
            ShapeCan.Parent = ContainerPanel

            Builder = New QueryBuilder()
            UpdateTableList()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns a blank entry followed by the field names of the named active table. An empty name
    ''' gives an empty list; an unknown name throws inside the Try and returns just the blank entry.
    ''' </summary>
    Function GetTableFieldDataSource(ByVal tname As String) As List(Of String)
        Dim tablefields As New List(Of String)
        Try


            If tname <> "" Then
                tablefields.Add("")
                FormHome.ActiveTables.FirstOrDefault(Function(l) l.Name = tname).Fields.ForEach(Sub(k) tablefields.Add(k.FieldName))
            End If
        Catch ex As Exception

        End Try
        Return tablefields
    End Function


    ''' <summary>
    ''' Removes only the first expression whose FieldName matches exactly. Exit For is required,
    ''' because continuing a For Each after Remove would throw on the next iteration.
    ''' </summary>
    Private Sub RemoveSelectedField(ByVal fieldname As String)
        Try

            For Each sfield As QueryFieldExpression In Builder.Fields
                If sfield.FieldName = fieldname Then
                    Builder.Fields.Remove(sfield)
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exact comparison, alias prefix included: "c.id" does not match "id".
    ''' </summary>
    Function CheckFieldExit(ByVal fieldname As String) As Boolean
        Dim found As Boolean = False
        Try

            For Each sfield As QueryFieldExpression In Builder.Fields
                If sfield.FieldName = fieldname Then
                    found = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return found
    End Function

    ''' <summary>
    ''' Compares names with their alias prefix stripped by CompareField, so "c.id" and "o.id" count
    ''' as the same field.
    ''' </summary>
    Function CheckFieldExitFieldOnly(ByVal fieldname As String) As Boolean
        Dim found As Boolean = False
        Try

            For Each sfield As QueryFieldExpression In Builder.Fields
                If CompareField(sfield.FieldName) = CompareField(fieldname) Then
                    found = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return found
    End Function


    ''' <summary>
    ''' Brings Builder.Fields in line with the tables and their field checkboxes, then rebuilds the
    ''' field grid columns. Combo items are copied when a column is created, so rebuilding is what
    ''' makes new Selectedfields and SortOrdercounter values appear.
    ''' </summary>
    Public Sub UpdateSelectedFields()

        Try
            If Not IsNothing(Builder.Fields) Then
                ' With no table left, a fresh QueryBuilder discards all fields and WHERE rows.
                If (Builder.Tables.Count < 1) Then
                    Builder = New QueryBuilder

                Else


                    ' Walks backwards so removals do not shift rows that are still to be visited.
                    For i = Builder.Fields.Count - 1 To 0 Step -1

                        Dim sfield = Builder.Fields(i)
                        ' Drops the blank padding rows added by the previous call.
                        If sfield.FieldName = "" Then
                            Builder.Fields.Remove(sfield)
                        End If

                        ' Drops expressions whose prefix before the first "." matches no current
                        ' table alias, for example "x.id" after the table aliased x is removed.
                        ' Text containing "select" is kept.
                        If sfield.FieldName.Contains(".") And (Not sfield.FieldName.ToLower.Contains("select")) Then

                            Dim Fieldalias = sfield.FieldName.Substring(0, sfield.FieldName.IndexOf("."))
                            If Builder.Tables.FindAll(Function(d) d.TableAlias = Fieldalias).Count = 0 Then
                                Builder.Fields.Remove(sfield)
                            End If


                        End If

                    Next

                    ' Checked table fields are added if missing and unchecked ones removed,
                    ' including a hand-typed row that spells the same aliased name.
                    For Each sfield As QueryTable In Builder.Tables
                        For Each field As QueryField In sfield.Fields
                            Dim FieldName As String = SetFieldAlias(field.FieldName, sfield.TableAlias)
                            If field.Selected = True Then
                                If CheckFieldExit(FieldName) = False Then
                                    Builder.Fields.Add(New QueryFieldExpression(FieldName))
                                End If
                            Else
                                RemoveSelectedField(FieldName)
                            End If
                        Next
                    Next

                    'add empty rows
                    For i As Integer = 0 To 1

                        ' Two blank rows give the user places to type new output expressions;
                        ' SetCodeStatements skips them and the next call removes them.
                        Builder.Fields.Add(New QueryFieldExpression(""))
                    Next
                End If

                SelectedFieldsGridView.AutoGenerateColumns = False
                SelectedFieldsGridView.AutoSize = True
                ' Column order must match the index sets {1} and {3, 5, 6} and the column numbers
                ' checked in CellValueChanged.
                SelectedFieldsGridView.Columns.Clear()
                SelectedFieldsGridView.DataSource = Nothing
                SelectedFieldsGridView.DataSource = Builder.Fields


                With SelectedFieldsGridView

                    .Columns.Add(CreateDatagridCheckBox("Output"))
                    .Columns.Add(CreateDatagridComboBox("FieldName", Selectedfields, 1))
                    .Columns.Add(CreateDatagridTextBox("FieldAlias"))
                    .Columns.Add(CreateDatagridComboBox("Aggregate", aggr, 1, "Functions"))
                    .Columns.Add(CreateDatagridCheckBox("GroupBy", "Group"))
                    .Columns.Add(CreateDatagridComboBox("OrderBy", compr, 1, "Sort"))
                    .Columns.Add(CreateDatagridComboBox("OrderPosition", SortOrdercounter, 1, "SortOrder"))

                End With
                SelectedFieldsGridView.Columns("Output").Width = 30
                SelectedFieldsGridView.Columns("GroupBy").Width = 30
                SelectedFieldsGridView.Columns("OrderBy").Width = 40
                SelectedFieldsGridView.Columns("Aggregate").Width = 40
                SelectedFieldsGridView.Columns("OrderPosition").Width = 60
                SelectedFieldsGridView.Columns("FieldAlias").Width = 140

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills Selectedfields with a blank, then every field of every added table with its alias
    ''' prefix, checked or not. Each non-empty output alias follows, so WHERE rows can target
    ''' aliases, which SetCodeStatements routes to HAVING when aggregated.
    ''' </summary>
    Public Sub UpdateSelectedtableFieldsList()
        Selectedfields.Clear()
        Selectedfields.Add("")

        For Each sfield As QueryTable In Builder.Tables
            For Each field As QueryField In sfield.Fields
                Dim FieldName As String = SetFieldAlias(field.FieldName, sfield.TableAlias)
                Selectedfields.Add(FieldName)

            Next
        Next

        For Each field As QueryFieldExpression In Builder.Fields
            If field.FieldAlias <> "" Then
                Selectedfields.Add(field.FieldAlias)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Strips everything up to and including the first ".": "c.id" gives "id". Names without a dot
    ''' come back unchanged, and Nothing gives "".
    ''' </summary>
    Function CompareField(ByVal FieldName As String) As String
        Try
            If FieldName IsNot Nothing Then
                If FieldName.Contains(".") Then
                    Return FieldName.Trim.Remove(0, FieldName.IndexOf(".") + 1)

                End If
            End If
        Catch ex As Exception

        End Try
        If FieldName IsNot Nothing Then
            Return FieldName
        Else
            Return ""
        End If


    End Function

    Public Sub SetStatement()
        'Selectedfields contains selected fields that will be used for generating where conditions
        Try
            ' The field list must be rebuilt before the grids, because both grids copy their combo
            ' items from Selectedfields when their columns are created.
            Me.UpdateSelectedtableFieldsList() 'update selected table fields list into Selectedfields variable before binding them in selected query fields
            Me.UpdateSelectedFields() 'update selected fields list



            'Set Where Condition
            WhereGridView.AutoGenerateColumns = False
            WhereGridView.AutoSize = True

            WhereGridView.DataSource = Builder.WhereStatements
            WhereGridView.Columns.Clear()
            Dim boperand As New List(Of String) From {"AND", "OR"}
            ' In the LIKE forms "..." marks where SetCodeStatements inserts the value; "IN" and
            ' "NOT IN" get parentheses added around the value there.
            Dim bcomp As New List(Of String) From {"= ", "!= ", ">", ">=", "<", "<=", "BETWEEN", "LIKE %...%", "LIKE %...", "LIKE ...%", "NOT LIKE %...%", "NOT LIKE %...", "NOT LIKE ...%", "IN", "NOT IN"}

            With WhereGridView
                .Columns.Add(CreateDatagridComboBox("Field", Selectedfields, 1))
                .Columns.Add(CreateDatagridComboBox("Comparator", bcomp, 1))
                .Columns.Add(CreateDatagridTextBox("Value"))
                .Columns.Add(CreateDatagridComboBox("Operand", boperand, 1))

            End With
            WhereGridView.Columns("Operand").Width = 80
            WhereGridView.Columns("Comparator").Width = 130
            WhereGridView.Columns("Field").Width = 250

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Items are copied from dsource once, so later changes to that list need a new column.
    ''' DataPropertyName binds the column to the same-named property of each bound row. displaytype
    ''' 0, 1 and 2 select the Nothing, ComboBox and DropDownButton styles; any other value keeps the
    ''' default.
    ''' </summary>
    Public Function CreateDatagridComboBox(ByVal pname As String, ByVal dsource As List(Of String), Optional ByVal displaytype As Integer = 0, Optional ByVal headertext As String = "") As DataGridViewComboBoxColumn
        Dim CBox As New DataGridViewComboBoxColumn
        Try
            For Each item As String In dsource
                CBox.Items.Add(item)
            Next


            CBox.DataPropertyName = pname

            CBox.FlatStyle = FlatStyle.Flat
            CBox.Name = pname
            If headertext = "" Then
                CBox.HeaderText = pname
            Else
                CBox.HeaderText = headertext
            End If


            CBox.ReadOnly = False
            CBox.DropDownWidth = 200
            If displaytype = 0 Then
                CBox.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            ElseIf displaytype = 1 Then
                CBox.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
            ElseIf displaytype = 2 Then
                CBox.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
            End If

        Catch ex As Exception

        End Try
        Return CBox

    End Function

    ''' <summary>
    ''' Binds a text column to the property named pname; the header falls back to pname when
    ''' headertext is blank.
    ''' </summary>
    Public Function CreateDatagridTextBox(ByVal pname As String, Optional ByVal headertext As String = "") As DataGridViewTextBoxColumn
        Dim tbox As New DataGridViewTextBoxColumn

        Try
            tbox.DataPropertyName = pname

            tbox.Name = pname
            If headertext = "" Then
                tbox.HeaderText = pname
            Else
                tbox.HeaderText = headertext
            End If

        Catch ex As Exception

        End Try
        Return tbox

    End Function

    ''' <summary>
    ''' Binds a checkbox column to the property named pname, with the same header fallback.
    ''' </summary>
    Public Function CreateDatagridCheckBox(ByVal pname As String, Optional ByVal headertext As String = "") As DataGridViewCheckBoxColumn
        Dim cbox As New DataGridViewCheckBoxColumn

        Try
            cbox.DataPropertyName = pname

            cbox.Name = pname
            If headertext = "" Then
                cbox.HeaderText = pname
            Else
                cbox.HeaderText = headertext
            End If

        Catch ex As Exception

        End Try
        Return cbox

    End Function


    ''' <summary>
    ''' Every button shows btntext, because UseColumnTextForButtonValue replaces the bound cell
    ''' value as the caption.
    ''' </summary>
    Public Function CreateDatagridButton(ByVal pname As String, Optional ByVal headertext As String = "", Optional ByVal btntext As String = "") As DataGridViewButtonColumn
        Dim cbox As New DataGridViewButtonColumn

        Try
            cbox.DataPropertyName = pname

            cbox.Name = pname
            If headertext = "" Then
                cbox.HeaderText = pname
            Else
                cbox.HeaderText = headertext
            End If

            cbox.Text = btntext

            cbox.UseColumnTextForButtonValue = True

        Catch ex As Exception

        End Try
        Return cbox

    End Function


    ''' <summary>
    ''' Refills ComboBox1 from TableList, so tables already added are no longer offered.
    ''' </summary>
    Public Sub UpdateTableList()
        Try
            ComboBox1.Items.Clear()


            For Each sfield As String In TableList
                ComboBox1.Items.Add(sfield)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Cancels grid data errors, such as a bound value missing from a combo's items, so no default
    ''' error dialog is shown.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles WhereGridView.DataError, ResultDataGridView.DataError, SelectedFieldsGridView.DataError
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Returns the screen position of the first cell's content in the given row; on any error it
    ''' returns the default Point (0, 0).
    ''' </summary>
    Private Function GetDataGridRowPoint(ByVal dgv As DataGridViewDragDrop, ByVal rowindex As Integer) As Point
        Dim p As Point
        Try


            Dim pp2 As Point = dgv.Rows(rowindex).Cells(0).ContentBounds.Location
            Dim PFrom = dgv.PointToScreen(pp2)
            p = PFrom

        Catch ex As Exception

        End Try
        Return p
    End Function

    ''' <summary>
    ''' Recomputes each line's end points from the current window bounds. Y is Top + 33 + index * 20
    ''' + 20, so a window at Top 20 gives row 2 the value 20 + 33 + 60 = 113. A value below the
    ''' window's bottom edge is clamped to that edge.
    ''' </summary>
    Public Sub UpdateLineDraw()

        Try
            If JoinGraphList.Count > 0 Then
                For Each jlist As TableJoinGraph In JoinGraphList

                    Dim FromW As Integer = jlist.FromTable.Width
                    Dim ToW As Integer = jlist.JoinTable.Width

                    Dim FromH As Integer = jlist.FromTable.Height
                    Dim ToH As Integer = jlist.JoinTable.Height

                    Dim FromX = jlist.FromTable.Left
                    Dim ToX = jlist.JoinTable.Left

                    Dim FromY = (jlist.FromTable.Top) + 33 + (jlist.FromIndex * 20 + 20)
                    Dim ToY = (jlist.JoinTable.Top) + 33 + (jlist.JoinIndex * 20 + 20)
                    If (jlist.FromTable.Height + jlist.FromTable.Top) < FromY Then
                        jlist.GraphImg.Y1 = jlist.FromTable.Height + jlist.FromTable.Top
                    Else
                        jlist.GraphImg.Y1 = FromY
                    End If
                    If (jlist.JoinTable.Height + jlist.JoinTable.Top) < ToY Then
                        jlist.GraphImg.Y2 = jlist.JoinTable.Height + jlist.JoinTable.Top
                    Else
                        jlist.GraphImg.Y2 = ToY
                    End If


                    ' If the target lies wholly right of the source, the line runs from the
                    ' source's right edge minus 10 to the target's left edge: FromX 20, FromW 180,
                    ' ToX 220 give X1 190 and X2 220. Otherwise it runs from the source's left
                    ' edge to the target's right edge.
                    If ToX > (FromX + FromW) Then
                        jlist.GraphImg.X1 = FromX + FromW - 10
                        jlist.GraphImg.X2 = ToX

                    Else
                        jlist.GraphImg.X1 = FromX
                        jlist.GraphImg.X2 = ToX + ToW

                    End If

                Next
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Takes the first letter of each underscore-separated part: "order_items" gives "oi". If that
    ''' alias is taken, a number is appended starting at count + 1 and raised until unused, so a
    ''' second such table gets "oi2".
    ''' </summary>
    Public Function GetTableAlias(ByVal tname As String) As String
        Dim nalias As String = ""
        Try
            If tname <> "" Then
                Dim tarr As String() = tname.Split("_")
                For Each tp As String In tarr
                    If tp <> "" Then
                        nalias &= tp.Substring(0, 1)

                    End If
                Next
            End If

            Dim count = Builder.Tables.FindAll(Function(l) l.TableAlias = nalias).Count
            If count > 0 Then

                count += 1
                Do While Builder.Tables.Exists(Function(l) l.TableAlias = nalias & CStr(count))
                    count += 1
                Loop
                nalias &= CStr(count)
            End If


        Catch ex As Exception

        End Try
        Return nalias
    End Function


    ''' <summary>
    ''' Wraps names containing a space in MySQL backticks: order date becomes `order date`. Other
    ''' names pass through unchanged.
    ''' </summary>
    Public Function FormatQueryLiterals(ByVal fn As String) As String
        Try
            If fn.Contains(" ") Then
                fn = "`" & fn & "`"
            End If
        Catch ex As Exception

        End Try
        Return fn
    End Function


    Private Sub ButtonAddTable_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try


            If ComboBox1.Text <> "" Then

                Dim selectedt = FormHome.ActiveTables.FirstOrDefault(Function(o) o.Name = ComboBox1.Text)
                If Not IsNothing(selectedt) Then
                    ' Table and field names are backtick-quoted here, so the quoted forms are what
                    ' the SQL, the aliases and the window names are built from.
                    Dim tname = FormatQueryLiterals(selectedt.Name)
                    Dim tfields As New List(Of QueryField)

                    For Each tfield As TableField In selectedt.Fields
                        tfields.Add(New QueryField(FormatQueryLiterals(tfield.FieldName), "", tname, True))
                    Next


                    ' The alias is chosen before the table joins Builder.Tables, so it is checked
                    ' only against tables added earlier.
                    Dim qtable As New QueryTable(tname, GetTableAlias(tname), tfields)
                    Builder.Tables.Add(qtable)

                    ' A non-top-level form can be hosted inside ContainerPanel like an ordinary
                    ' control.
                    Dim frm As New FormQueryTable(qtable) With {
                        .TopLevel = False,
                        .AutoSize = False
                    }

                    ContainerPanel.Controls.Add(frm)
                    ' JoinTable and DeleteJoinGraph look windows up by this sanitized name through
                    ' ContainerPanel.Controls.
                    frm.Name = FormHome.SanitizeString(tname)

                    ' The ShapeContainer takes one control slot, so the first table gives Count 2
                    ' and index 0, the position (20, 20).
                    Dim idx = ContainerPanel.Controls.Count - 2
                    If idx < locationPoint.Count Then
                        frm.Location = locationPoint(idx)
                    End If

                    frm.BringToFront()
                    frm.Show()
                    TableList.Remove(selectedt.Name)
                    UpdateTableList()
                    ' Refreshes both grids so the new table's fields appear in the field and WHERE
                    ' choices.
                    SetStatement()


                End If


            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub ButtonOkay_Click(sender As Object, e As EventArgs) Handles ButtonOkay.Click
        Try

            ' On the designer tab the SQL is regenerated first; on the other tabs the editor text,
            ' possibly edited by hand, is taken as it is.
            If (TabControl1.SelectedIndex = 0) Then
                SetCodeStatements()
            End If
            SqlText = sqleditor_fctb.Text

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SelectedFieldsGridView_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles SelectedFieldsGridView.CellValueChanged
        Try

            ' Column 5 is Sort. Ind counts fields whose OrderBy is non-empty at this point. A
            ' cleared direction hands the position reset to ClearOrderPosition, and a field
            ' without a position gets Ind.
            If e.ColumnIndex = 5 Then
                Dim Val As String = DirectCast(SelectedFieldsGridView.CurrentCell().Value, String)
                Dim changedcell = SelectedFieldsGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1)

                Dim FldObj As QueryFieldExpression = Builder.Fields(e.RowIndex)
                Dim Ind As Integer = 0
                For Each fld As QueryFieldExpression In Builder.Fields
                    If fld.OrderBy <> "" Then
                        Ind += 1
                    End If
                Next
                If Val = "" Then
                    FldObj.ClearOrderPosition(Builder.Fields)

                ElseIf FldObj.OrderPosition = "" Then

                    FldObj.OrderPosition = CStr(Ind)
                End If

                ' Offers positions "1" to Ind, so with three sorted fields the SortOrder choices
                ' are "1", "2" and "3". The grid rebuild then picks up the new list.
                SortOrdercounter.Clear()
                For I As Integer = 1 To Ind
                    SortOrdercounter.Add(CStr(I))
                Next


                UpdateSelectedFields()
            ElseIf e.ColumnIndex = 3 Then
                SetStatement()
            End If
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Hands every content click in the field grid to ClickCheckBox with the original arguments.
    ''' </summary>
    Private Sub SelectedFieldsGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles SelectedFieldsGridView.CellContentClick
        ClickCheckBox(sender, e)
    End Sub
End Class
