''' <summary>
''' Edits a custom (computed) list or view field: its name, which is also its SQL alias, and its
''' FieldExpression. Field is an ActionListField or an ActionViewField; it is changed only on OK.
''' </summary>
Public Class FormCustomFieldExpression
    Public Field As Object

    Private Sub FormCustomFieldExpression_Load(sender As Object, e As EventArgs) Handles Me.Load
        TextBoxFieldName.Text = Field.FieldName
        TextBoxExpression.Text = Field.FieldExpression
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim fname As String = AppFunc.SanitizeStringVariable(TextBoxFieldName.Text.Trim, "_")
        If fname = "" Or TextBoxExpression.Text.Trim = "" Then
            MsgBox("Please enter the field name and its expression.")
            Return
        End If
        ' Fields are found by name on their page, so another field may not carry the same name.
        Dim page As ActionPage = Field.AcPage
        Dim taken As Boolean
        If TypeOf Field Is ActionViewField Then
            taken = page.ViewFields.Exists(Function(d) d IsNot Field AndAlso d.FieldName = fname)
        Else
            taken = page.ListFields.Exists(Function(d) d IsNot Field AndAlso d.FieldName = fname)
        End If
        If taken Then
            MsgBox("A field with the name " & fname & " already exists on this page.")
            Return
        End If
        Field.FieldName = fname
        Field.FieldAlias = fname
        Field.FieldExpression = TextBoxExpression.Text.Trim
        ' A new field's display properties were made before it had a name: they are made again from it.
        If TypeOf Field Is ActionViewField Then
            If Field.ViewTagProperty.Display = "" Then Field.ViewTagProperty = New FieldDisplayViewTagProp(Field)
        ElseIf Field.ListTagProperty.Display = "" Then
            Field.ListTagProperty = New FieldDisplayListTagProp(Field)
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
