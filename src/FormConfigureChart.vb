''' <summary>
''' Edits chart datasets: a list of the datasets and a property grid of the selected one. With
''' Datasets set, datasets can be added and removed and the new list is handed back on OK; with
''' only ActiveDataset set, that one dataset is edited.
''' </summary>
Public Class FormConfigureChart
    Public Datasets As List(Of ChartDataset)
    Public ActiveDataset As ChartDataset
    Private EditList As New List(Of ChartDataset)

    Private Sub FormConfigureChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Datasets IsNot Nothing Then
            EditList = New List(Of ChartDataset)(Datasets)
        Else
            EditList = New List(Of ChartDataset)
            If ActiveDataset IsNot Nothing Then EditList.Add(ActiveDataset)
        End If
        PanelListButtons.Visible = Datasets IsNot Nothing
        FillList(Math.Max(EditList.IndexOf(ActiveDataset), 0))
    End Sub

    Private Sub FillList(selindex As Integer)
        ListBoxDatasets.Items.Clear()
        For Each ds As ChartDataset In EditList
            ListBoxDatasets.Items.Add(DatasetText(ds))
        Next
        If selindex < EditList.Count Then ListBoxDatasets.SelectedIndex = selindex
        ButtonRemoveDataset.Enabled = ListBoxDatasets.SelectedIndex >= 0
        If EditList.Count = 0 Then PropertyGridDataset.SelectedObject = Nothing
    End Sub

    Private Function DatasetText(ds As ChartDataset) As String
        Return If(String.IsNullOrEmpty(ds.Title), "(no title)", ds.Title)
    End Function

    Private Sub ListBoxDatasets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxDatasets.SelectedIndexChanged
        Dim i As Integer = ListBoxDatasets.SelectedIndex
        PropertyGridDataset.SelectedObject = If(i >= 0, EditList(i), Nothing)
        ButtonRemoveDataset.Enabled = i >= 0
    End Sub

    Private Sub PropertyGridDataset_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PropertyGridDataset.PropertyValueChanged
        Dim i As Integer = ListBoxDatasets.SelectedIndex
        If i >= 0 AndAlso ListBoxDatasets.Items(i).ToString <> DatasetText(EditList(i)) Then
            ListBoxDatasets.Items(i) = DatasetText(EditList(i))
            ListBoxDatasets.SelectedIndex = i
        End If
    End Sub

    Private Sub ButtonAddDataset_Click(sender As Object, e As EventArgs) Handles ButtonAddDataset.Click
        EditList.Add(New ChartDataset("Dataset " & (EditList.Count + 1)))
        FillList(EditList.Count - 1)
    End Sub

    Private Sub ButtonRemoveDataset_Click(sender As Object, e As EventArgs) Handles ButtonRemoveDataset.Click
        Dim i As Integer = ListBoxDatasets.SelectedIndex
        If i < 0 Then Return
        EditList.RemoveAt(i)
        FillList(Math.Min(i, EditList.Count - 1))
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If Datasets IsNot Nothing Then Datasets = EditList
    End Sub
End Class
