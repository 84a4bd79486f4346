''' <summary>
''' A form that edits a list of QueryFieldExpression items in SelectedFieldsGridView and rebuilds
''' the grid's columns on load and after every sort-direction change. The field-name choices come
''' from the fields of FormHome.ActTable, and the columns are built with FormQueryCreator helpers.
''' Changing the sort column renumbers the available sort positions, then rebuilds the grid. Clicks
''' open the editor and drop down the list for some columns, text typed into column 0 is added to
''' its list, and grid data errors are suppressed.
''' </summary>
Public Class FormQueryWizard

    '---- Selected Fields list on selection box -------
    Public SelectedFields As List(Of QueryFieldExpression)


    ' ---- Used for Selected Fields gridview
    Private SortOrdercounter As New List(Of String) From {"1"}
    ''' <summary>
    ''' The empty first entry stands for no sort direction, and in aggr for no aggregate.
    ''' </summary>
    Private compr As List(Of String) = New List(Of String) From {"", "ASC", "DESC"}
    Private aggr As List(Of String) = New List(Of String) From {"", "COUNT", "SUM", "AVG", "MAX", "MIN"}
    ''' <summary>
    ''' A one-element array holding 0, so only column 0 (FieldName) is treated as the free-text
    ''' combo.
    ''' </summary>
    Private editablfields(0) As Integer
    ''' <summary>
    ''' In the order the columns are added, these indexes are Aggregate, OrderBy and OrderPosition.
    ''' </summary>
    Private dropablesfields() As Integer = {2, 4, 5}


    Private Sub FormQueryWizard_Load(sender As Object, e As EventArgs) Handles Me.Load
        UpdateSelectedFields()
    End Sub

    '----------------- UpdateSelectedFields
    Sub UpdateSelectedFields()
        Try
            SelectedFieldsGridView.AutoGenerateColumns = False
            SelectedFieldsGridView.AutoSize = True
            ' The columns are cleared first so that repeated calls do not add duplicate columns.
            SelectedFieldsGridView.Columns.Clear()

            '-----------
            SelectedFieldsGridView.DataSource = Nothing
            SelectedFieldsGridView.DataSource = SelectedFields

            ' Add the List of selected fields
            Dim FieldList As List(Of String) = New List(Of String)
            ' The empty first choice lets a row have no field chosen.
            FieldList.Add("")

            ' add active table fields 
            For Each Field As TableField In FormHome.ActTable.Fields
                FieldList.Add(Field.FieldName)
            Next


            With SelectedFieldsGridView

                ' FIELD NAME
                .Columns.Add(FormQueryCreator.CreateDatagridComboBox("FieldName", FieldList, 1, ""))
                ' FIELD ALIAS
                .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldAlias", ""))
                ' AGGREGATE
                .Columns.Add(FormQueryCreator.CreateDatagridComboBox("Aggregate", aggr, 1, ""))
                ' GROUP BY
                .Columns.Add(FormQueryCreator.CreateDatagridCheckBox("GroupBy", "Group"))
                ' ORDER BY
                .Columns.Add(FormQueryCreator.CreateDatagridComboBox("OrderBy", compr, 1, "Sort"))
                ' ORDER POSITION
                .Columns.Add(FormQueryCreator.CreateDatagridComboBox("OrderPosition", SortOrdercounter, 1, "SortOrder"))

                ' Widths are set by column name, which is only possible after the columns are
                ' added above.
                .Columns("GroupBy").Width = 30
                .Columns("OrderBy").Width = 40
                .Columns("Aggregate").Width = 40
                .Columns("OrderPosition").Width = 60
                .Columns("FieldAlias").Width = 140

            End With


        Catch ex As Exception
            ' Errors are shown to the user and not rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SelectedFieldsGridView_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles SelectedFieldsGridView.CellValueChanged
        Try
            ' Column 4 is OrderBy. The handler reads CurrentCell, which is taken to be the edited
            ' cell.
            If e.ColumnIndex = 4 Then

                Dim columnString As String = SelectedFieldsGridView.CurrentCell.Value
                Dim nextcel As DataGridViewCell = SelectedFieldsGridView.Rows(e.RowIndex).Cells(e.ColumnIndex + 1)
                Dim SelectedField As QueryFieldExpression = SelectedFields(e.RowIndex)
                Dim sortfieldsCount As Integer = 0
                ' The loop counts rows whose OrderBy is non-empty, giving the highest sort
                ' position on offer.
                For Each r In SelectedFields
                    If Not r.OrderBy = "" Then
                        sortfieldsCount += 1
                    End If
                Next
                If columnString = "" Then
                    ' Removing the sort direction clears this row's position. The whole list is
                    ' passed in.
                    SelectedField.ClearOrderPosition(SelectedFields)
                ElseIf SelectedField.OrderPosition = "" Then
                    ' A field that newly gets a sort direction takes the count of sorted fields as
                    ' its position.
                    SelectedField.OrderPosition = sortfieldsCount
                End If

                ' The position choices become "1" through the count. For example, three sorted
                ' rows give "1","2","3", and zero sorted rows leave the list empty.
                SortOrdercounter.Clear()

                For i = 1 To sortfieldsCount Step 1
                    SortOrdercounter.Add(i)
                Next

                ' The grid is rebuilt so the OrderPosition combo column is re-created with the new
                ' choices.
                UpdateSelectedFields()

            ElseIf e.ColumnIndex = 5 Then


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SelectedFieldsGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles SelectedFieldsGridView.CellClick
        Try
            ' Every branch begins editing on click. Columns 2, 4 and 5 also open their drop-down
            ' list at once.
            If editablfields.Contains(e.ColumnIndex) Then
                Me.SelectedFieldsGridView.BeginEdit(False)
            ElseIf dropablesfields.Contains(e.ColumnIndex) Then
                Me.SelectedFieldsGridView.BeginEdit(False)
                ' The cast assumes a combo editor. Any exception here is caught by the empty Catch
                ' and ignored.
                Dim cmb2 As DataGridViewComboBoxEditingControl = SelectedFieldsGridView.EditingControl
                cmb2.DroppedDown = True
            Else
                Me.SelectedFieldsGridView.BeginEdit(False)

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SelectedFieldsGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles SelectedFieldsGridView.EditingControlShowing
        ' DropDown style lets the user type text that is not yet in the FieldName list.
        If editablfields.Contains(SelectedFieldsGridView.CurrentCellAddress.X) Then
            Dim combo As ComboBox = CType(e.Control, ComboBox)
            If combo IsNot Nothing Then
                combo.DropDownStyle = ComboBoxStyle.DropDown
            End If
        End If
    End Sub


    Private Sub SelectedFieldsGridView_Validating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles SelectedFieldsGridView.CellValidating
        If editablfields.Contains(e.ColumnIndex) Then

            Dim cmb As DataGridViewComboBoxEditingControl = CType(CType(sender, DataGridView).EditingControl, DataGridViewComboBoxEditingControl)

            If cmb IsNot Nothing Then

                Dim dgv = cmb.EditingControlDataGridView
                Dim newVal As Object = cmb.Text

                ' Typed text is added to both the editor's items and the column's items, then set
                ' as the cell value, so the combo cell accepts it.
                If cmb.Items.IndexOf(newVal) = -1 Then
                    cmb.Items.Add(newVal)
                    Dim col = CType(dgv.Columns(dgv.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)

                    If col IsNot Nothing Then
                        col.Items.Add(newVal)
                    End If

                    dgv.CurrentCell.Value = newVal ' Needed only if you haven't set combo box's Text ong ItemAdded event 

                End If
            End If


        End If
    End Sub
    Private Sub SelectedFieldsGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles SelectedFieldsGridView.DataError
        ' Cancelling keeps the grid from raising its default error dialog.
        e.Cancel = True
    End Sub

    Private Sub SelectedFieldsGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles SelectedFieldsGridView.CellContentClick
        ' Content clicks, such as on the GroupBy check box, are passed to ClickCheckBox.
        ClickCheckBox(sender, e)
    End Sub
End Class
