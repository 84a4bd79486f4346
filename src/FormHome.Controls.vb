' Declares the form's menus, toolbar buttons, status bar, dialogs, split panes, tab pages and
' panels as Friend WithEvents fields, so FormHome can reach each control by name and handle its
' events.
Imports Newtonsoft.Json
Imports EvvaNex.FastColoredTextBoxNS
Imports System.Text.Encoding
Imports VB = Microsoft.VisualBasic

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new control to a WithEvents field moves its Handles-bound handlers to that
    ''' control, and a field left as Nothing runs none of them.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonOpenProject As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents ToolStripButton9 As ToolStripButton
    ''' <summary>
    ''' Controls look up images here by index or key, so reordering the images changes what those
    ''' references show.
    ''' </summary>
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents DBTreeViewContextMenu As ContextMenuStrip
    Friend WithEvents SplitContainerPageControlProperties As SplitContainer
    Friend WithEvents Panel11 As Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer6 As SplitContainer
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel18 As Panel
    Friend WithEvents ToolStripButton10 As ToolStripButton
    ''' <summary>
    ''' Children are laid out in the order of the Controls collection, so the order in which they
    ''' are added decides their placement.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel

End Class
