''' <summary>
''' Fills the event tree from FormHome.CodeClientEvents each time the form loads, and lets Button2
''' close it with an OK result.
''' </summary>
Public Class FormClientEvents
    Public ClientsCodes As String = ""
    Private Sub FormClientEvents_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nodes(0) must already exist in the tree, or this line throws.
        Dim allEventsNode = TreeViewAllEvents.Nodes(0)
        ' Clearing first keeps repeated loads from duplicating the child nodes.
        allEventsNode.Nodes.Clear()
        For Each lv As LabelValue In FormHome.CodeClientEvents
            Dim newNode As New TreeNode(lv.Label)
            ' Each node shows the label but keeps the value in Tag.
            newNode.Tag = lv.Value
            allEventsNode.Nodes.Add(newNode)
        Next
        allEventsNode.ExpandAll()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' On a modal form, setting DialogResult closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewAllEvents.AfterSelect

    End Sub

    Private Sub TreeViewAllEvents_DoubleClick(sender As Object, e As EventArgs) Handles TreeViewAllEvents.DoubleClick
    End Sub
End Class
