Imports System.ComponentModel

Public Class FormPaginationSettings

    ''' <summary>
    ''' Must be set before the dialog is shown. Only the load indicator part is edited here (the
    ''' pagination style is FormSetPagination's). Okay writes into this same object; Close leaves it
    ''' as it was.
    ''' </summary>
    Public Property LoadSetting As PaginationSettings
    Private IndicatorColor As Color

    Private Sub FormPaginationSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillFromConverter(ComboIndicatorType, "LoadIndicatorType")
        FillFromConverter(ComboIndicatorSize, "LoadIndicatorSize")
        FillFromConverter(ComboIndicatorPosition, "LoadIndicatorPosition")
        ComboIndicatorType.Text = LoadSetting.LoadIndicatorType
        ComboIndicatorSize.Text = LoadSetting.LoadIndicatorSize
        ComboIndicatorPosition.Text = LoadSetting.LoadIndicatorPosition
        TxtIndicatorText.Text = LoadSetting.LoadIndicatorText
        ShowColor(LoadSetting.LoadIndicatorColor)
    End Sub

    ''' <summary>
    ''' Offers the same values the property grid offers, taken from the property's TypeConverter.
    ''' </summary>
    Private Sub FillFromConverter(box As ComboBox, propertyName As String)
        box.Items.Clear()
        Dim values = TypeDescriptor.GetProperties(GetType(PaginationSettings))(propertyName).Converter.GetStandardValues()
        If values IsNot Nothing Then
            For Each v In values
                box.Items.Add(v)
            Next
        End If
    End Sub

    Private Sub ShowColor(c As Color)
        IndicatorColor = c
        LabelIndicatorColor.BackColor = c
        LabelIndicatorColor.Text = ColorTranslator.ToHtml(c)
    End Sub

    Private Sub ButtonIndicatorColor_Click(sender As Object, e As EventArgs) Handles ButtonIndicatorColor.Click
        Using dlg As New ColorDialog
            dlg.Color = IndicatorColor
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                ShowColor(dlg.Color)
            End If
        End Using
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        LoadSetting.LoadIndicatorType = ComboIndicatorType.Text
        LoadSetting.LoadIndicatorSize = ComboIndicatorSize.Text
        LoadSetting.LoadIndicatorPosition = ComboIndicatorPosition.Text
        LoadSetting.LoadIndicatorText = TxtIndicatorText.Text
        LoadSetting.LoadIndicatorColor = IndicatorColor
        DialogResult = DialogResult.OK
    End Sub
End Class
