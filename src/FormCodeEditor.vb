''' <summary>
''' Edits a code string in an editor hosted in an embedded browser, exchanging text with the page
''' through the scripts setText, getText, insertText, setMode, setTheme and setWordWrap. Callers set
''' EditorCode and EditorPropertyDisplayName before showing the form. Load then lays out the panels
''' and toolbar from FormHome's selected tab and active action page, and pushes the language and
''' text. DocumentCompleted pushes them again and applies the saved theme, since the page may not
''' exist yet at Load. EditorCode is the shared buffer: it is read back from the page before an OK
''' result or a snippet append.
''' </summary>
Public Class FormCodeEditor
    Public Property EditorCode As String
    Public Property EditorPropertyDisplayName As String
    ''' <summary>
    ''' Action page whose fields fill the insert list and which reset regenerates; Nothing when
    ''' editing a "File".
    ''' </summary>
    Private actpage As ActionPage
    ''' <summary>
    ''' Mode passed to setMode; only the client-events branch of Load changes it, to "javascript".
    ''' </summary>
    Public CodeType As String = "php"
    Private Sub FormCodeEditor_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only tab index 0 gets the property-specific layout; any other tab shows the editor panel
        ' alone with no toolbar.
        If FormHome.TabControlWholePage.SelectedIndex = 0 Then
            If EditorPropertyDisplayName = "ClientEvents" Then
                ToolStrip1.Visible = False
                SplitContainer1.Panel1Collapsed = False
                SplitContainer1.Panel2Collapsed = False
                CodeType = "javascript"
                ' Children of the first root node are cleared and rebuilt on each load, so
                ' reopening does not duplicate them; each Tag holds the snippet inserted on
                ' double-click.
                Dim allevents As TreeNode = TreeViewAllEvents.Nodes(0)
                allevents.Nodes.Clear()

                For Each elem In FormHome.CodeClientEvents

                    Dim ev As TreeNode = New TreeNode(elem.Label)
                    ev.Tag = elem.Value
                    allevents.Nodes.Add(ev)

                Next
                allevents.ExpandAll()
            Else
                SplitContainer1.Panel1Collapsed = True
                SplitContainer1.Panel2Collapsed = False
                ToolStrip1.Visible = True

                If EditorPropertyDisplayName = "CustomViewCode" Then
                    actpage = FormHome.ActActionPage

                ElseIf EditorPropertyDisplayName = "File" Then
                    actpage = Nothing
                Else
                    actpage = FormHome.ActActionPage
                End If

                If EditorPropertyDisplayName <> "File" Then
                    ToolStripComboBox1.Items.Clear()
                    If actpage IsNot Nothing Then
                        ' For list and view pages, a field is offered when it is output or a
                        ' primary key. A computed field with an alias is offered by alias,
                        ' otherwise by name, and a field with neither is skipped. For example,
                        ' expression "a+b" with alias "total" adds "total".
                        If actpage.Type.ToLower = "list" Then
                            For Each lst In actpage.ListFields
                                If lst.Output Or lst.PrimaryKey Then
                                    If lst.FieldExpression <> "" And lst.FieldAlias <> "" Then
                                        ToolStripComboBox1.Items.Add(lst.FieldAlias)
                                    ElseIf lst.FieldName <> "" Then
                                        ToolStripComboBox1.Items.Add(lst.FieldName)
                                    End If
                                End If
                            Next
                        ElseIf actpage.Type.ToLower = "view" Then
                            For Each vw In actpage.ViewFields
                                If vw.Output Or vw.PrimaryKey Then
                                    If vw.FieldExpression <> "" And vw.FieldAlias <> "" Then
                                        ToolStripComboBox1.Items.Add(vw.FieldAlias)
                                    ElseIf vw.FieldName <> "" Then
                                        ToolStripComboBox1.Items.Add(vw.FieldName)
                                    End If
                                End If
                            Next
                        ElseIf actpage.Type.ToLower = "add" Or actpage.Type.ToLower = "edit" Then
                            ' Add and edit pages list by name any field shown on either page, or a
                            ' key.
                            For Each frm In actpage.FormFields
                                If frm.EditPage Or frm.PrimaryKey Or frm.AddPage Then
                                    ToolStripComboBox1.Items.Add(frm.FieldName)
                                End If
                            Next
                        End If
                    End If
                End If

                ' These three properties get neither reset nor the field list.
                If EditorPropertyDisplayName = "CustomCode" Or EditorPropertyDisplayName = "File" Or EditorPropertyDisplayName = "Text" Then
                    ResetViewButton1.Visible = False
                    ToolStripComboBox1.Visible = False
                Else
                    ResetViewButton1.Visible = True
                    ToolStripComboBox1.Visible = True
                End If
            End If
        Else
            ToolStrip1.Visible = False
            SplitContainer1.Panel1Collapsed = True
            SplitContainer1.Panel2Collapsed = False
        End If

        ' Both calls go through the null-conditional, so before the page loads they do nothing and
        ' DocumentCompleted repeats them.
        SetLanguage(CodeType)
        SetEditorText()
    End Sub
    
    Private Sub TreeViewAllEvents_DoubleClick(sender As Object, e As EventArgs) Handles TreeViewAllEvents.DoubleClick
        Dim selctnode As TreeNode = TreeViewAllEvents.SelectedNode
        ' Any exception, such as from no selected node or no active form field, leaves the editor
        ' unchanged.
        Try
            ' Only level-1 nodes carry snippets, so double-clicking the root does nothing.
            If selctnode.Level = 1 Then
                Dim nodedata As String = selctnode.Tag.ToString
                Dim actformfield As String = FormHome.ActActionFormField.FieldName
                ' With active field "email", "inputid" becomes "ctrl-email".
                nodedata = nodedata.Replace("inputid", "ctrl-" & actformfield)
                ' Reads the page first so typing is kept when the whole text is rewritten with the
                ' snippet appended.
                GetEditorText()
                EditorCode += nodedata
                SetEditorText()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Copies the page text into EditorCode so the caller reads the edited code after OK.
        GetEditorText()
        Me.DialogResult = DialogResult.OK
    End Sub

    Sub SetToolBarVisibility()
        ' Only the "css" property hides the toolbar.
        If EditorPropertyDisplayName = "css" Then
            ToolStrip1.Visible = False
        Else
            ToolStrip1.Visible = True
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ResetViewButton1.Click
        Dim msgres = MsgBox("Are Sure You Want to Reload The View. Any Changes You Made Will be Overwritten", MsgBoxStyle.YesNo)
        If msgres = MsgBoxResult.Yes Then
            If actpage IsNot Nothing Then
                ' SetEditorText then pushes EditorCode as it stands after GenerateCode runs.
                FormHome.GenerateCode(actpage)
                SetEditorText()
            Else
                MsgBox("Cannot reset code.")
            End If
        End If

    End Sub

    Sub SetEditorText()
        WebBrowser1.Document?.InvokeScript("setText", New String() {EditorCode})
    End Sub

    Sub GetEditorText()
        If WebBrowser1.Document IsNot Nothing Then EditorCode = WebBrowser1.Document.InvokeScript("getText")
    End Sub

    Sub insertEditorText(txt As String)
        ' Unlike SetEditorText and SetLanguage, this has no null check and needs the page loaded.
        WebBrowser1.Document.InvokeScript("insertText", New String() {txt})
    End Sub

    Sub SetTheme(Optional theme As String = "monokai")
        WebBrowser1.Document.InvokeScript("setTheme", New String() {theme})
    End Sub

    Sub SetLanguage(Optional lang As String = "php")
        WebBrowser1.Document?.InvokeScript("setMode", New String() {lang})
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        SetLanguage(CodeType)
        SetEditorText()
        ' An empty setting leaves the page's own default theme.
        If My.Settings.SelectedEditorTheme <> "" Then
            SetTheme(My.Settings.SelectedEditorTheme)
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Formhelp.Show()
    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' Choosing "total" inserts <?php echo $data['total']; ?> at the editor cursor.
        Dim txt As String = "<?php echo $data['" & ToolStripComboBox1.Text & "']; ?>"
        insertEditorText(txt)
    End Sub

    Private Sub ToolStripComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.TextChanged

    End Sub

    Private Sub ThemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ThemeToolStripMenuItem.Click

    End Sub

    Private Sub ThemeToolStripMenuItem_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ThemeToolStripMenuItem.DropDownItemClicked
        Dim SelectedTheme As String = e.ClickedItem.Text
        ' Saved in settings so every later DocumentCompleted reapplies it.
        My.Settings.SelectedEditorTheme = SelectedTheme
        SetTheme(My.Settings.SelectedEditorTheme)
    End Sub

    Private Sub ToolStripComboBox1_Click(sender As Object, e As EventArgs) Handles ToolStripComboBox1.Click

    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordWrapToolStripMenuItem.Click
        ' The Boolean Checked state is converted to a string to fit the String array argument.
        WebBrowser1.Document.InvokeScript("setWordWrap", New String() {WordWrapToolStripMenuItem.Checked})
    End Sub
End Class
