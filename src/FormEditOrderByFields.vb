''' <summary>
''' Edits an ORDER BY clause held as a comma-separated string in SelecteFields. On load, the string
''' is parsed into field/sort rows, padded with blank rows, and bound to a grid with two combo
''' columns. The field choices come from FormHome.ActActionPage.ListFields. Combo cells accept typed
''' text, and validation adds any new value to the column's items. The button rebuilds SelecteFields
''' from rows that have a field and closes the dialog with OK.
''' </summary>
Public Class FormEditOrderByFields
    Public Property SelecteFields As String = ""
    Private orderby As List(Of OrderByStatement)

    Private Sub FormEditOrderByQuery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            orderby = New List(Of OrderByStatement)
            If SelecteFields.Trim <> "" Then

                ' Each comma-separated entry is split on spaces. The first token is the field and
                ' the last is the sort, so "Name DESC, Id" yields ("Name", "DESC") and ("Id",
                ' "ASC").
                Dim listorderby As List(Of String) = SelecteFields.Trim.Split(",").ToList
                For Each item As String In listorderby
                    Dim tempOrderBy As List(Of String) = item.Trim.Split(" ").ToList

                    Dim field As String = tempOrderBy.First
                    Dim sort As String = If(tempOrderBy.Count > 1, tempOrderBy.Last, "")
                    ' A single-token entry has no sort, so it defaults to ASC.
                    If sort = "" Then
                        sort = "ASC"
                    End If

                    orderby.Add(New OrderByStatement(field, sort))
                Next
            End If


            ' Seven blank rows give room to add fields. Rows left with an empty Field are dropped
            ' when the string is rebuilt.
            For i = 0 To 6

                orderby.Add(New OrderByStatement("", "ASC"))

            Next

            Dim Fields As New List(Of String)

            ' The leading empty choice lets a row's field be cleared back to blank.
            Fields.Add("")

            For Each item In FormHome.ActActionPage.ListFields
                Fields.Add(item.FieldName)
            Next
            OrderByGridView.AutoGenerateColumns = False
            OrderByGridView.AutoSize = True

            OrderByGridView.DataSource = orderby

            OrderByGridView.Columns.Clear()

            Dim fieldsort As New List(Of String)
            fieldsort.Add("ASC")
            fieldsort.Add("DESC")

            With OrderByGridView

                Dim combocolumn As DataGridViewComboBoxColumn = FormQueryCreator.CreateDatagridComboBox("Field", Fields, 1, "")
                combocolumn.FlatStyle = FlatStyle.Flat

                Dim combocolumnSort As DataGridViewComboBoxColumn = FormQueryCreator.CreateDatagridComboBox("Sort", fieldsort, 1, "")
                combocolumnSort.FlatStyle = FlatStyle.Flat

                .Columns.Add(combocolumn)
                .Columns.Add(combocolumnSort)
                .Columns("Sort").Width = 80



            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Starting edit on click opens the combo editor with a single click.
    ''' </summary>
    Private Sub GroupByGridview_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles OrderByGridView.CellClick
        OrderByGridView.BeginEdit(False)
    End Sub
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles OrderByGridView.DataError

        ' Cancelling suppresses the grid's default error dialog, for example when a cell value is
        ' not among the combo items.
        e.Cancel = True

    End Sub
    Private Sub WhereGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles OrderByGridView.EditingControlShowing
        Dim cb As ComboBox = CType(e.Control, ComboBox)

        If cb IsNot Nothing Then
            ' DropDown style lets the user type a value that is not in the list. CellValidating
            ' then registers it.
            cb.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub
    Private Sub WhereGridView_Validating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles OrderByGridView.CellValidating
        Dim gridView As DataGridView = CType(sender, DataGridView)
        Dim cb As DataGridViewComboBoxEditingControl = CType(gridView.EditingControl, DataGridViewComboBoxEditingControl)
        If cb IsNot Nothing Then

            Dim grid As DataGridView = cb.EditingControlDataGridView
            Dim newKey As Object = cb.Text

            'Add the new key to the current cell's combobox items collection
            If cb.Items.IndexOf(newKey) = -1 Then
                cb.Items.Add(newKey)

                'Cast the column of the current cell to the DataGridViewComboBoxColumn type 
                Dim comboColumn As DataGridViewComboBoxColumn = CType(grid.Columns(grid.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)

                If comboColumn IsNot Nothing Then
                    'Add the key to the combobox column's items collection, this ensures 
                    'all comboboxes in the column will contain a common list of values.
                    comboColumn.Items.Add(newKey)
                End If

                ' The typed text is written to the cell only after it is in the items. Assigning
                ' it earlier could raise DataError.
                grid.CurrentCell.Value = newKey
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim orderbystringvalue As String = ""

        ' Only rows with a non-empty field are emitted, each as "Field Sort, ".
        For Each order As OrderByStatement In orderby
            If order.Field <> "" Then
                orderbystringvalue += order.Field + " " + order.Sort + ", "
            End If
        Next

        ' Trim removes the trailing space and then the comma, so "Name DESC, Id ASC, " becomes
        ' "Name DESC, Id ASC". With no rows, the result is "".
        SelecteFields = orderbystringvalue.Trim.Trim(",")
        Me.DialogResult = DialogResult.OK


    End Sub

End Class
