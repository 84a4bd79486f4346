''' <summary>
''' Edits the title, description and dataset list of the chart in ActiveChart, which must be set
''' before UpdateBindings runs. UpdateBindings rebinds the text boxes and reloads the grid. DIndex
''' holds the last clicked row and selects the dataset to remove or edit. Adding and editing open
''' FormConfigureChart, and the grid reloads after each change.
''' </summary>
Public Class FormChartConfig
    Public ActiveChart As ChartComponent
    Private DIndex As Integer = -1
    Public Sub UpdateBindings()

        ' Clearing first lets repeated calls rebind to a new chart, since a second Text binding on
        ' one control throws.
        ChTextTitle.DataBindings.Clear()
        ChTextBoxDesc.DataBindings.Clear()
        ChTextTitle.DataBindings.Add("Text", ActiveChart, "Title", True, DataSourceUpdateMode.OnPropertyChanged)
        ChTextBoxDesc.DataBindings.Add("Text", ActiveChart, "Description", True, DataSourceUpdateMode.OnPropertyChanged)

        Try
            ' Setting Nothing first makes the grid rebuild even when the same list is assigned
            ' again.
            ChartDatasetView.DataSource = Nothing
            ChartDatasetView.DataSource = ActiveChart.DataSet
            ChartDatasetView.Columns(0).Width = 120
            ChartDatasetView.ClearSelection()
            PanelRemBtn.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ca As ChartDataset = New ChartDataset("")
        FormConfigureChart.ActiveDataset = ca
        If FormConfigureChart.ShowDialog() = DialogResult.OK Then
            ' On cancel the new dataset is dropped.
            ActiveChart.DataSet.Add(ca)
            UpdateBindings()
        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If DIndex >= 0 Then
            ActiveChart.DataSet.RemoveAt(DIndex)
            UpdateBindings()
        End If

    End Sub

    Private Sub ChartDatasetView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ChartDatasetView.CellClick
        If ChartDatasetView.Rows.Count > 0 Then
            ' Header clicks give -1, which the DIndex >= 0 checks reject.
            DIndex = e.RowIndex
            PanelRemBtn.Enabled = True
        Else
            DIndex = -1
            PanelRemBtn.Enabled = False
        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If DIndex >= 0 Then
            FormConfigureChart.ActiveDataset = ActiveChart.DataSet(DIndex)
            If FormConfigureChart.ShowDialog() = DialogResult.OK Then

                UpdateBindings()
            End If
        End If
    End Sub

    Private Sub ChartDatasetView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ChartDatasetView.CellContentClick

    End Sub

    Private Sub ChartDatasetView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles ChartDatasetView.DataError
        ' Cancelling suppresses the grid's default error dialog.
        e.Cancel = True
    End Sub
End Class
