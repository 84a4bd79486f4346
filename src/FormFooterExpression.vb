''' <summary>
''' A dialog for editing a RecordFooterExpression. On load it copies the record's Expression,
''' DisplayOutput and VariableName into three text boxes, and Button1 writes the edited text back
''' and returns OK. Choosing an entry in ComboBox1 replaces the box contents with generated PHP
''' snippets that compute a total, average, maximum or minimum of the current field. Record must be
''' assigned before the form loads.
''' </summary>
Public Class FormFooterExpression

    Public Record As RecordFooterExpression

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Record.Expression = Txtexpression.Text
        Record.DisplayOutput = Txtoutput.Text
        Record.VariableName = Txtvarname.Text
        ' Setting DialogResult on a modal form closes it, so the caller can read the OK result and
        ' the updated Record.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub FormFooterExpression_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Txtexpression.Text = Record.Expression
        Txtoutput.Text = Record.DisplayOutput
        Txtvarname.Text = Record.VariableName
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim index As Integer = ComboBox1.SelectedIndex

        ' The PHP field name is used in variable names and the $data key, while the list field's
        ' display text appears only in the visible label.
        Dim actionfieldname As String = FormHome.ActActionFieldName 'FIELD NAME
        Dim actionListFieldname As String = FormHome.ActActionListField.ListTagProperty.Display

        Dim Variable_name = ""
        Dim Variable_f_expression = ""
        Dim display_output = ""

        ' Index 0 gives an empty header cell, and any index outside 0 to 4 (such as -1) leaves all
        ' three boxes empty.
        If (index = 0) Then
            Variable_name = ""
            Variable_f_expression = ""
            display_output = "<th></th>"
        ElseIf (index = 1) Then 'sum_field_record
            Variable_name = String.Format("$sum_of_{0} = 0;", actionfieldname)
            ' For example, the field price gives "$sum_of_price = $sum_of_price +
            ' $data['price'];".
            Variable_f_expression = String.Format("$sum_of_{0} = $sum_of_{1} + $data['{2}'];", actionfieldname, actionfieldname, actionfieldname)
            display_output = String.Format("<th>Total {0} = <?php echo $sum_of_{1};  ?></th>", actionListFieldname, actionfieldname)
        ElseIf (index = 2) Then 'average_field_record
            Variable_name = String.Format("$sum_of_{0} = 0;", actionfieldname)
            Variable_f_expression = String.Format("$sum_of_{0} = $sum_of_{1} + $data['{2}'];", actionfieldname, actionfieldname, actionfieldname)
            ' The average uses the same accumulator as the sum and differs only in dividing by
            ' $counter when displayed.
            display_output = String.Format("<th>Avg {0} = <?php echo $sum_of_{1} / $counter;  ?></th>", actionListFieldname, actionfieldname)
        ElseIf (index = 3) Then 'max_field_record
            ' Max and min collect every value into an array and apply PHP's max or min at output
            ' time.
            Variable_name = String.Format("$arr_{0} = array();", actionfieldname)
            Variable_f_expression = String.Format("$arr_{0}[] =  $data['{1}'];", actionfieldname, actionfieldname)
            display_output = String.Format("<th>Max {0} = <?php echo max($arr_{1});  ?></th>", actionListFieldname, actionfieldname)
        ElseIf (index = 4) Then  'min_field_record
            Variable_name = String.Format("$arr_{0} = array();", actionfieldname)
            Variable_f_expression = String.Format("$arr_{0}[] =  $data['{1}'];", actionfieldname, actionfieldname)
            display_output = String.Format("<th>Min {0} = <?php echo min($arr_{1});  ?></th>", actionListFieldname, actionfieldname)
        End If

        ' Any text the user typed earlier is overwritten.
        Txtexpression.Text = Variable_f_expression
        Txtoutput.Text = display_output
        Txtvarname.Text = Variable_name
    End Sub
End Class
