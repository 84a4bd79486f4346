' Lists the shared action pages whose type is "custom", binds the selected page's SQL to the
' editor, and lets the user add, remove, preview or build that SQL. Alist holds the filtered pages
' in grid order, so a grid row index picks the same list entry, and LoadActionPage must rebuild it
' after any change to FormHome.ActTable.ActionPages. Removing a page also drops its submenu entry
' from FormHome.ProjectMenuList.
Imports FastColoredTextBoxNS
Imports MySql.Data.MySqlClient

Public Class FormCreateActionView
    ''' <summary>
    ''' Row n of DataGridViewViews is Alist(n); the two stay aligned only while the grid is bound to
    ''' this list.
    ''' </summary>
    Dim Alist As New List(Of ActionPage)
    Private Sub FormCreateDataView_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadActionPage()
    End Sub

    Public Sub LoadActionPage()
        Try
            Alist.Clear()
            For Each v In FormHome.ActTable.ActionPages
                ' Case-insensitive, so "Custom" and "CUSTOM" are both kept.
                If v.Type.ToLower = "custom" Then

                    Alist.Add(v)
                End If
            Next
            ' Clearing columns and source first keeps repeated loads from stacking DisplayTitle
            ' columns; with no custom pages the grid is left empty.
            Me.DataGridViewViews.Columns.Clear()
            DataGridViewViews.DataSource = Nothing
            If Alist.Count > 0 Then
                Me.DataGridViewViews.AutoGenerateColumns = False
                DataGridViewViews.AutoSize = True

                DataGridViewViews.DataSource = Alist
                DataGridViewViews.Columns.Add(FormHome.CreateDatagridTextBox("DisplayTitle"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridViewViews_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewViews.CellClick
        SetActionSqlText()
    End Sub

    Public Sub SetActionSqlText()
        Dim index = Me.DataGridViewViews.CurrentRow.Index
        If (index > -1) Then
            Dim v As ActionPage = Alist(index)
            sqleditor_fctb.DataBindings.Clear()
            ' OnPropertyChanged writes each edit back to the ActionPage as the user types;
            ' clearing the old binding first stops the previous page from receiving edits.
            sqleditor_fctb.DataBindings.Add("Text", v, "CustomSqlText", True, DataSourceUpdateMode.OnPropertyChanged)

            ToolStripButtonRemoveView.Enabled = True
            Me.SplitContainer2.Panel2.Enabled = True
        Else
            ToolStripButtonRemoveView.Enabled = False
            Me.SplitContainer2.Panel2.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub Buttonremoveview_Click(sender As Object, e As EventArgs)

    End Sub

    Sub RemoveActionPage()
        Try
            Dim index = Me.DataGridViewViews.CurrentRow.Index
            If (index > -1) Then
                Dim v As ActionPage = Alist(index)
                Dim msg = "Are You Sure You Want to Drop this View"

                If (MsgBox(msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    FormHome.ActTable.ActionPages.Remove(v)
                    FormHome.UpdateActionPageDatSource()

                    ' The parent menu is matched by table name and the submenu by page name, both
                    ' ignoring case.
                    Dim M = FormHome.ProjectMenuList.Find(Function(e) (e.path.ToLower = v.Table.Name.ToLower))
                    If Not IsNothing(M) Then
                        M.submenu.Remove(M.submenu.Find(Function(o) (o.path.ToLower = v.Name.ToLower)))
                    End If
                    LoadActionPage()
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FormCreateActionView_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown runs after Load, so removal stays off and no row is selected until a cell is
        ' clicked.
        ToolStripButtonRemoveView.Enabled = False
        DataGridViewViews.ClearSelection()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Dim s = sqleditor_fctb.Text
            ' Only text that begins with "select" after trimming is run; any other statement is
            ' ignored without a message.
            If s.ToLower.Trim.StartsWith("select") Then
                Dim tbl As New DataTable
                Dim db = FormHome.GetSelectedDatabase()
                db.Connect()
                Try
                    Dim rd = db.ExecuteReader(s)
                    tbl.Load(rd)
                    DataGridView1.DataSource = tbl
                Finally
                    db.Close()
                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
        FormAddActionPage.ShowDialog()
        LoadActionPage()
    End Sub

    Private Sub DataGridViewViews_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewViews.CellContentClick

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Non-SELECT text is not passed, so the query creator keeps whatever SqlText it already
        ' had.
        If sqleditor_fctb.Text.Trim().ToLower.StartsWith("select") Then
            FormQueryCreator.SqlText = sqleditor_fctb.Text
        End If


        If FormQueryCreator.ShowDialog = DialogResult.OK Then
            sqleditor_fctb.Text = FormQueryCreator.SqlText
        End If
    End Sub

    Private Sub ToolStripButtonRemoveView_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveView.Click
        RemoveActionPage()
    End Sub
End Class
