Partial Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handler methods elsewhere in this partial class attach to these controls
    ''' through Handles clauses, and assigning a new instance to any of these fields moves those
    ''' handlers to the new instance.
    ''' </summary>
    Friend WithEvents CheckBoxToggleActions As CheckBox
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents ToolStripButtonExportProject As ToolStripButton
    ''' <summary>
    ''' Despite its name, this field is declared as a TextBox rather than a Label, so any code using
    ''' it works with TextBox members.
    ''' </summary>
    Friend WithEvents LabelProjectCurrentPath As TextBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Button1 As Button
    ''' <summary>
    ''' Being Friend, these menu fields are reachable from any code in the same assembly, not only
    ''' from FormHome.
    ''' </summary>
    Friend WithEvents PageDesignContextMenu As ContextMenuStrip
    Friend WithEvents MenuCopyComponent As ToolStripMenuItem
    Friend WithEvents MenuPasteComponent As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents MenuDeleteComponent As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents MenuMoveUpComponent As ToolStripMenuItem
    Friend WithEvents MenuMoveDownComponent As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents ToolStripButtonReportDesign As ToolStripButton
    Friend WithEvents ToolStripButton13 As ToolStripButton
    Friend WithEvents ToolStripButtonProjectTheme As ToolStripButton
    Friend WithEvents ToolStripButtonChangeDatabase As ToolStripButton
End Class
