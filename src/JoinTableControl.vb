''' <summary>
''' Edits one join of a query. Four controls are bound to the Table, JoinType, LeftField and
''' RightField properties of a JoinTableModel, and their lists are filled from FormHome's active
''' tables. Set isFirstTable before calling SetControlBindings, because the left-field list is
''' filled only for the first table. Picking a table to join refills the right-field list with that
''' table's fields, each written as "table.field".
''' </summary>
Public Class JoinTableControl
    ''' <summary>
    ''' Read only inside SetControlBindings, so setting it after that call has no effect.
    ''' </summary>
    Public isFirstTable As Boolean = False
    Public JoinObject As JoinTableModel
    Public Sub SetControlBindings(bindobj As JoinTableModel)
        JoinObject = bindobj
        txtjoin.DataBindings.Add("Text", JoinObject, "Table")
        txtjointype.DataBindings.Add("Text", JoinObject, "JoinType")
        txtleftfield.DataBindings.Add("Text", JoinObject, "LeftField")
        txtrightfield.DataBindings.Add("Text", JoinObject, "RightField")
        'fill comoboxes with data 
        txtjoin.Items.Add("")
        ' The current active table is left out, so a table cannot be joined to itself from this
        ' list.
        For Each datatable In FormHome.ActiveTables
            If datatable.Name <> FormHome.ActTable.Name Then
                txtjoin.Items.Add(datatable.Name)
            End If
        Next
        txtjointype.SelectedIndex = 0
        'fill left combo box only if it's first table 
        If isFirstTable = True Then
            For Each field In FormHome.ActTable.Fields
                ' Options use the "table.field" form, for example "orders.id".
                txtleftfield.Items.Add(FormHome.ActTable.Name & "." & field.FieldName)
            Next
        End If
    End Sub
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub JoinTableControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtjoin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtjoin.SelectedIndexChanged
        If txtjoin.Text <> "" Then
            ' The table is found by its displayed name; if no table matches, the right-field list
            ' is left as it was.
            Dim joinedTable As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(h) h.Name = txtjoin.Text)
            If joinedTable IsNot Nothing Then
                ' Cleared first so fields of the previously chosen table do not stay in the list.
                txtrightfield.Items.Clear()
                For Each field In joinedTable.Fields
                    txtrightfield.Items.Add(txtjoin.Text & "." & field.FieldName)
                Next
            End If

        End If

    End Sub
End Class
