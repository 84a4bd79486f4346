Public Class FormRecordDeleteSettings

    ''' <summary>
    ''' Must be set before the dialog is shown. Okay writes the choices into this same object; Close
    ''' leaves it as it was.
    ''' </summary>
    Public Property DelSettings As RecordDeleteSettings

    Private Sub FormRecordDeleteSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The field list offers the active table's columns; a name typed by hand is kept too.
        ComboUpdateFieldname.Items.Clear()
        For Each fl As TableField In FormHome.ActTable.Fields
            ComboUpdateFieldname.Items.Add(fl.FieldName)
        Next
        RadioDeleteRecord.Checked = DelSettings.DeleteRecord
        RadioUpdateField.Checked = Not DelSettings.DeleteRecord
        ComboUpdateFieldname.Text = DelSettings.UpdateFieldname
        TxtUpdateFieldValue.Text = DelSettings.UpdateFieldValue
        RadioUpdateField_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The field and value only matter for a soft delete.
    ''' </summary>
    Private Sub RadioUpdateField_CheckedChanged(sender As Object, e As EventArgs) Handles RadioUpdateField.CheckedChanged
        ComboUpdateFieldname.Enabled = RadioUpdateField.Checked
        TxtUpdateFieldValue.Enabled = RadioUpdateField.Checked
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        DelSettings.DeleteRecord = RadioDeleteRecord.Checked
        DelSettings.UpdateFieldname = ComboUpdateFieldname.Text
        DelSettings.UpdateFieldValue = TxtUpdateFieldValue.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
