' Lets the user attach PHP statements to lifecycle events of generated pages and to login and
' logout. On load the editor is disabled, and two trees are built: one of page events from
' FormHome.ActiveTables and FormHome.LoginRegistrationConfig, and one of code snippets from
' FormHome.CodeServerEvents. Selecting an event node enables the editor and rebinds its Text to a
' property named "Action" plus the event name on the matching settings object. It also shows a
' title and renders a help page into WebBrowser1. Double-clicking a snippet appends its code to
' the editor and pushes it into that binding. Exceptions in the tree handlers are caught and
' ignored.
Imports Newtonsoft.Json

Public Class FormPageEvents
    Dim ActPage As ActionPage
    Private Sub FormPageEvents_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The editor stays disabled until an event node is selected, and the snippet double-click
        ' handler uses Enabled to tell whether an event is selected.
        Me.sqleditor_fctb.Enabled = False
        sqleditor_fctb.Text = ""
        LoadPageActions()
        LoadSnippets()

    End Sub

    ''' <summary>
    ''' Rebuilds the children of the snippet tree's first root node. Each child shows an item's
    ''' Label and keeps its Value in Tag, which the double-click handler appends. Clearing first
    ''' keeps repeated calls from duplicating entries.
    ''' </summary>
    Sub LoadSnippets()
        Dim snippetsRoot As TreeNode = Me.TreeViewCodeSnippets.Nodes(0)

        snippetsRoot.Nodes.Clear()
        For Each lbl In FormHome.CodeServerEvents
            Dim table As New TreeNode(lbl.Label)
            table.Tag = lbl.Value
            snippetsRoot.Nodes.Add(table)
        Next

        snippetsRoot.ExpandAll()

    End Sub

    ''' <summary>
    ''' Only level-1 nodes, the snippets under the root, are appended, so double-clicking the root
    ''' does nothing. If no node is selected, reading sel.Level throws, and the empty Catch swallows
    ''' the error.
    ''' </summary>
    Private Sub TreeViewCodeSnippets_DoubleClick(sender As Object, e As EventArgs) Handles TreeViewCodeSnippets.DoubleClick
        Dim sel As TreeNode = Me.TreeViewCodeSnippets.SelectedNode
        Try
            If sqleditor_fctb.Enabled Then
                If sel.Level = 1 Then
                    Dim tempcode As String = sel.Tag.ToString()
                    sqleditor_fctb.AppendText(tempcode)
                    ' The editor's binding writes on validation, which a snippet added from the tree does not reach.
                    WriteBindings(sqleditor_fctb)
                End If
            Else
                ' A disabled editor means no event node is selected, so there is no bound property
                ' to receive the snippet.
                MsgBox("Please select page action to add event")
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Builds the levels that AfterSelect relies on. The "database" root is level 0, and table
    ''' nodes and the "Index" node are level 1. Action nodes and login event nodes are level 2, and
    ''' page event nodes are level 3. The root's children are cleared first, so calling this again
    ''' rebuilds the tree rather than adding to it.
    ''' </summary>
    Public Sub LoadPageActions()

        Try

            TreeViewPages.Nodes("database").Nodes.Clear()

            ' Login and logout events are grouped under a node titled "Index". AfterSelect
            ' recognises them by that parent text at level 2.
            If FormHome.LoginRegistrationConfig.isConfigured Then
                Dim ParentList = New List(Of String) From {
                    "BeforeLogin",
                    "AfterLogin",
                    "BeforeLogout",
                    "AfterLogout"
                }
                Dim ParentTable As New TreeNode("Index")
                For Each rec In ParentList
                    Dim child As New TreeNode(rec)
                    child.Tag = rec
                    child.ImageKey = "document.png"
                    child.SelectedImageKey = "document.png"
                    ParentTable.Nodes.Add(child)
                Next
                TreeViewPages.Nodes("database").Nodes.Add(ParentTable)
            End If

            ' Only tables with GeneratePage set get a node, and under them only action pages with
            ' Generate set.
            For Each tbl In FormHome.ActiveTables.FindAll(Function(d) d.GeneratePage)
                Dim table As New TreeNode(tbl.Name)

                TreeViewPages.Nodes("database").Nodes.Add(table)

                For Each act In tbl.ActionPages.FindAll(Function(d) d.Generate)
                    Dim tablechild As New TreeNode(act.Name)

                    ' The action node's Tag holds the ActionPage, which AfterSelect reads back
                    ' from an event node's parent.
                    tablechild.Tag = act
                    tablechild.ImageIndex = 1
                    tablechild.SelectedImageIndex = 1
                    table.Nodes.Add(tablechild)
                    ' Type is compared after ToLower, so "Edit" and "edit" both give BeforeUpdate
                    ' and AfterUpdate. A type outside these five gets an action node with no event
                    ' children.
                    If act.Type.ToLower = "add" Then
                        Dim ParentList = New List(Of String) From {
                           "BeforeAdd",
                           "AfterAdd"
                       }
                        For Each rec In ParentList
                            Dim child As New TreeNode(rec)
                            child.Tag = rec
                            child.ImageKey = "document_add.png"
                            child.SelectedImageKey = "document_add.png"
                            tablechild.Nodes.Add(child)
                        Next
                    ElseIf act.Type.ToLower = "edit" Then
                        Dim ParentList = New List(Of String) From {
                           "BeforeUpdate",
                           "AfterUpdate"
                       }
                        For Each rec In ParentList
                            Dim child As New TreeNode(rec)
                            child.Tag = rec
                            child.ImageKey = "document_edit.png"
                            child.SelectedImageKey = "document_edit.png"
                            tablechild.Nodes.Add(child)
                        Next
                    ElseIf act.Type.ToLower = "view" Then
                        Dim ParentList = New List(Of String) From {
                           "BeforeView",
                           "AfterView"
                           }
                        For Each rec In ParentList
                            Dim child As New TreeNode(rec)
                            child.Tag = rec
                            child.ImageKey = "document.png"
                            child.SelectedImageKey = "document.png"
                            tablechild.Nodes.Add(child)
                        Next
                    ElseIf act.Type.ToLower = "delete" Then
                        Dim ParentList = New List(Of String) From {
                           "BeforeDelete",
                           "AfterDelete"
                       }
                        For Each rec In ParentList
                            Dim child As New TreeNode(rec)
                            child.Tag = rec
                            child.ImageKey = "document_delete.png"
                            child.SelectedImageKey = "document_delete.png"
                            tablechild.Nodes.Add(child)
                        Next
                    ElseIf act.Type.ToLower = "list" Then
                        Dim ParentList = New List(Of String) From {
                            "BeforeList",
                            "AfterList"
                             }
                        For Each rec In ParentList
                            Dim child As New TreeNode(rec)
                            child.Tag = rec
                            child.ImageKey = "document_search.png"
                            child.SelectedImageKey = "document_search.png"
                            tablechild.Nodes.Add(child)
                        Next

                    End If

                Next
            Next

            ' Only the root is expanded, so table nodes appear collapsed.
            TreeViewPages.Nodes("database").Expand()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the editor to the property for the selected event and loads that event's title and
    ''' help page.
    ''' </summary>
    Private Sub TreeViewPages_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewPages.AfterSelect
        Try

            Dim sel As TreeNode = e.Node
            Dim lbltitle As String = ""
            ' Matches page event nodes at level 3 and login event nodes at level 2 under "Index".
            ' Table, action and root nodes go to the Else branch.
            If sel.Level = 3 OrElse (sel.Level = 2 AndAlso sel.Parent.Text = "Index") Then


                sqleditor_fctb.Enabled = True


                ' For login events the parent is "Index", whose Tag is Nothing, so action is
                ' Nothing. The login branches never read it.
                Dim action = CType(sel.Parent.Tag, ActionPage)
                Dim item = sel.Text
                ' Removing the old binding first keeps the editor from writing into the previously
                ' selected event's property.
                sqleditor_fctb.DataBindings.Clear()
                Dim boundObject


                ' Each Before and After pair binds to the same settings object. Only the member
                ' name built below differs.
                If item = "BeforeAdd" Then
                    boundObject = action.AddPageProperty
                    lbltitle = "Php Statment to Execute Before Adding the Record"
                ElseIf item = "AfterAdd" Then
                    lbltitle = "Php Statment to Execute After Adding the Record"
                    boundObject = action.AddPageProperty

                ElseIf item = "BeforeUpdate" Then
                    boundObject = action.EditPageProperty
                    lbltitle = "Php Statment to Execute Before Updating the Record"
                ElseIf item = "AfterUpdate" Then
                    boundObject = action.EditPageProperty
                    lbltitle = "Php Statment to Execute After Updating the Record"

                ElseIf item = "BeforeDelete" Then
                    boundObject = action.DeletePageProperty
                    lbltitle = "Php Statment to Execute Before Deleting the Record"
                ElseIf item = "AfterDelete" Then
                    boundObject = action.DeletePageProperty
                    lbltitle = "Php Statment to Execute After Deleting the Record"

                ElseIf item = "BeforeView" Then
                    boundObject = action.ViewPageProperty
                    lbltitle = "Php Statment to Execute Before Viewing the Record"
                ElseIf item = "AfterView" Then
                    boundObject = action.ViewPageProperty
                    lbltitle = "Php Statment to Execute After Viewing the Record"

                ElseIf item = "BeforeList" Then
                    boundObject = action.ListPageProperty
                    lbltitle = "Php Statment to Execute Before Listing Records"
                ElseIf item = "AfterList" Then
                    boundObject = action.ListPageProperty
                    lbltitle = "Php Statment to Execute After Listing Records"

                ElseIf item = "AfterSearch" Then
                    boundObject = action.ListPageProperty
                    lbltitle = "Php Statment to Execute Before Searching Records"

                ElseIf item = "BeforeSearch" Then
                    boundObject = action.ListPageProperty
                    lbltitle = "Php Statment to Execute Before Searching Records"


                ElseIf item = "BeforeLogin" Then
                    boundObject = FormHome.LoginRegistrationConfig
                    lbltitle = "Php Statment to Execute Before User Login"

                ElseIf item = "AfterLogin" Then
                    boundObject = FormHome.LoginRegistrationConfig
                    lbltitle = "Php Statment to Execute After User Login"

                ElseIf item = "BeforeLogout" Then
                    boundObject = FormHome.LoginRegistrationConfig
                    lbltitle = "Php Statment to Execute Before User Logout"

                ElseIf item = "AfterLogout" Then
                    boundObject = FormHome.LoginRegistrationConfig
                    lbltitle = "Php Statment to Execute After User Logout"

                Else
                    boundObject = Nothing

                End If
                ' The help page is the "pageeventskeleton" template with "__content" replaced by
                ' the entry keyed by the lowercased event name plus "pageeventstatement". For
                ' example, BeforeAdd uses "beforeaddpageeventstatement".
                If item <> "" Then
                    Dim fullform As String = FormHome.CodeViews("pageeventskeleton")
                    fullform = fullform.Replace("__content", FormHome.CodeViews(item.ToLower & "pageeventstatement"))
                    Me.WebBrowser1.DocumentText = fullform
                End If
                ' lbltitle stays empty when the node text matches no known event.
                LabelActionTitle.Text = lbltitle
                ' When boundObject is Nothing the editor stays enabled but is bound to nothing, so typed
                ' text is not stored.
                If Not boundObject Is Nothing Then
                    ' The member name joins "Action" with the node text. For example, AfterUpdate
                    ' binds Text to EditPageProperty.ActionAfterUpdate, and BeforeLogin binds it
                    ' to LoginRegistrationConfig.ActionBeforeLogin.
                    Dim bindingMember = "Action" & item
                    Me.sqleditor_fctb.DataBindings.Add("Text", boundObject, bindingMember)
                End If

            Else
                ' Only Enabled changes here; the existing binding and the editor text are left as
                ' they were.
                sqleditor_fctb.Enabled = False
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub TreeViewCodeSnippets_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewCodeSnippets.AfterSelect

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
End Class
