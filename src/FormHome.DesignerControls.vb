Partial Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is Friend, so any code in the same assembly can reach it, and WithEvents lets
    ''' methods bind to its events through Handles clauses. Assigning a different object to one of
    ''' these fields moves those handlers from the old object to the new one, and the field stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelAllComponent As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LabelCurrentPageProperties As System.Windows.Forms.Label
    ''' <summary>
    ''' BackgroundWorker raises DoWork on a thread-pool thread, so controls on this form must not be
    ''' touched there. ProgressChanged and RunWorkerCompleted return to the calling thread when
    ''' RunWorkerAsync is started from the UI thread.
    ''' </summary>
    Friend WithEvents BackgroundWorkerSyncDataBase As System.ComponentModel.BackgroundWorker
    Friend WithEvents DropDatabaseView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonAddActionField As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonEditActionField As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonDeleteActionField As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RadioButtonNoneField As System.Windows.Forms.RadioButton
    Friend WithEvents SetAsPrimaryKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePrimaryKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TextBoxPreviewUrl As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents PublishCurrentFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Tab pages are shown one at a time, so controls placed on a hidden page stay created but are
    ''' not visible until their page is selected.
    ''' </summary>
    Friend WithEvents TabControlPageDesign As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PageCombobox As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' TreeViewComponents and TreeViewPageComponents are separate trees, so selecting a node in one
    ''' does not change the selection in the other.
    ''' </summary>
    Friend WithEvents TreeViewComponents As System.Windows.Forms.TreeView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TreeViewPageComponents As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonDeletePageComponent As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents LabelCurrentPageComponent As System.Windows.Forms.Label
    Friend WithEvents ButtonNewSectionComponent As System.Windows.Forms.Button
    Friend WithEvents ButtonNewColumnComponent As System.Windows.Forms.Button
    ''' <summary>
    ''' PropertyGrid shows and edits the public properties of whatever object is assigned to its
    ''' SelectedObject, writing changes straight back to that object.
    ''' </summary>
    Friend WithEvents PageComponentPropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label


    ''' <summary>
    ''' Controls that use an ImageList pick images by index or key, so reordering or removing images
    ''' shifts which picture each of those items shows.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripButtonMultiLang As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ResetViewButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' WebBrowser hosts the Internet Explorer engine, so pages load asynchronously and
    ''' DocumentCompleted signals when content can be read.
    ''' </summary>
    Friend WithEvents PageViewEditorBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents EditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
