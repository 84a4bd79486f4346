''' <summary>
''' A dialog for editing a comma-separated list of group-by fields. On load it splits SelecteFields
''' into GroupByStatement rows, adds nine blank rows, and binds them to a grid whose one combo
''' column offers those fields plus the active table's field names. Names the user types are added
''' to the combo's items so they stay valid. The button joins the non-empty fields back into
''' SelecteFields and returns OK, so callers set SelecteFields before showing the form and read it
''' afterwards.
''' </summary>
Public Class FormEditGroupByQuery

    Public Property SelecteFields As String = ""

    Private groupby As List(Of GroupByStatement)

    Private Sub FormEditGroupByQuery_Load(sender As Object, e As EventArgs) Handles Me.Load


        groupby = New List(Of GroupByStatement)
        Dim ColumnList As New List(Of String)
        ' The empty item gives the blank rows a matching choice in the combo column.
        ColumnList.Add("")
        If SelecteFields.Trim <> "" Then
            ' For example, "a, b,,c" splits to "a", " b", "" and "c"; the loop below trims each
            ' one and skips the empty piece.
            Dim orderbyfilds As List(Of String) = SelecteFields.Trim.Split(",").ToList
            For Each fld As String In orderbyfilds
                If fld.Trim <> "" Then
                    groupby.Add(New GroupByStatement(fld.Trim))
                    ' Existing fields go into the list first, so fields not in the current table
                    ' still match a combo item. The loop below skips any name already listed.
                    ColumnList.Add(fld.Trim)
                End If
            Next
        End If


        ' Nine empty rows give the user room to add new fields beside the existing ones.
        For i As Integer = 0 To 8
            groupby.Add(New GroupByStatement(""))
        Next

        For Each fl As TableField In FormHome.ActTable.Fields
            If Not ColumnList.Contains(fl.FieldName) Then
                ColumnList.Add(fl.FieldName)
            End If
        Next


        GroupByGridview.AutoGenerateColumns = False
        GroupByGridview.AutoSize = True

        GroupByGridview.DataSource = groupby
        GroupByGridview.Columns.Clear()
        Dim fieldColumn As DataGridViewComboBoxColumn = FormQueryCreator.CreateDatagridComboBox("Field", ColumnList, 1, "")
        fieldColumn.FlatStyle = FlatStyle.Flat
        GroupByGridview.Columns.Add(fieldColumn)

    End Sub

    Private Sub GroupByGridview_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GroupByGridview.CellClick
        ' Starting the edit on a single click opens the combo without needing a second click.
        GroupByGridview.BeginEdit(False)
    End Sub


    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GroupByGridview.DataError
        ' Cancelling hides the grid's error dialog when a cell value isn't among the combo items.
        e.Cancel = True
    End Sub
    Private Sub WhereGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GroupByGridview.EditingControlShowing
        Dim grid As DataGridView = CType(sender, DataGridView)
        ' Get a reference to the combobox control
        Dim combo As ComboBox = CType(e.Control, ComboBox)
        If combo IsNot Nothing Then
            ' DropDown style lets the user type a field name that isn't in the list.
            combo.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub

    Private Sub WhereGridView_Validating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles GroupByGridview.CellValidating
        Dim grid As DataGridView = CType(sender, DataGridView)
        Dim cel = CType(grid.EditingControl, DataGridViewComboBoxEditingControl)
        If cel IsNot Nothing Then
            Dim tempgrid As DataGridView = cel.EditingControlDataGridView
            Dim newValue As Object = cel.Text
            Dim idx As Integer = cel.Items.IndexOf(newValue)
            ' A typed name is added to both the editing control and the column before it is
            ' assigned, so the cell value then matches a combo item.
            If idx = -1 Then
                cel.Items.Add(newValue)
                Dim combo As DataGridViewComboBoxColumn
                combo = CType(tempgrid.Columns(tempgrid.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)
                If combo IsNot Nothing Then
                    combo.Items.Add(newValue)
                End If
                tempgrid.CurrentCell.Value = newValue
            End If
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim selstr = ""
        For Each item As GroupByStatement In groupby
            If item.Field <> "" Then
                selstr &= item.Field & ", "
            End If
        Next
        ' For example, "a, b, " trims to "a, b," and then to "a, b".
        SelecteFields = selstr.Trim().Trim(","c)
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
