<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMenuItems
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ToolStripMenu = New System.Windows.Forms.ToolStrip()
        Me.ButtonAddItem = New System.Windows.Forms.ToolStripButton()
        Me.ButtonAddSubItem = New System.Windows.Forms.ToolStripButton()
        Me.ButtonDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.ButtonMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ButtonMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.PanelItem = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPath = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtlabel = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtIcon = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTarget = New System.Windows.Forms.ComboBox()
        Me.ButtonPickIcon = New System.Windows.Forms.Button()
        Me.MenuTreeView = New System.Windows.Forms.TreeView()
        Me.PanelButtons.SuspendLayout()
        Me.ToolStripMenu.SuspendLayout()
        Me.PanelItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Controls.Add(Me.ButtonOk)
        Me.PanelButtons.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelButtons.Size = New System.Drawing.Size(100, 48)
        Me.PanelButtons.TabIndex = 90
        Me.PanelButtons.Name = "PanelButtons"
        '
        'ButtonOk
        '
        Me.ButtonOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonOk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonOk.Size = New System.Drawing.Size(100, 38)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "Okay"
        Me.ButtonOk.UseVisualStyleBackColor = True
        Me.ButtonOk.Name = "ButtonOk"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 38)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Close"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'ToolStripMenu
        '
        Me.ToolStripMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonAddItem, Me.ButtonAddSubItem, Me.ButtonDeleteItem, Me.ButtonMoveUp, Me.ButtonMoveDown})
        Me.ToolStripMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripMenu.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMenu.Size = New System.Drawing.Size(780, 27)
        Me.ToolStripMenu.TabIndex = 1
        Me.ToolStripMenu.Name = "ToolStripMenu"
        '
        'ButtonAddItem
        '
        Me.ButtonAddItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonAddItem.Size = New System.Drawing.Size(80, 24)
        Me.ButtonAddItem.Text = "Add Item"
        Me.ButtonAddItem.Name = "ButtonAddItem"
        '
        'ButtonAddSubItem
        '
        Me.ButtonAddSubItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonAddSubItem.Size = New System.Drawing.Size(80, 24)
        Me.ButtonAddSubItem.Text = "Add Sub Item"
        Me.ButtonAddSubItem.Name = "ButtonAddSubItem"
        '
        'ButtonDeleteItem
        '
        Me.ButtonDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonDeleteItem.Size = New System.Drawing.Size(80, 24)
        Me.ButtonDeleteItem.Text = "Delete"
        Me.ButtonDeleteItem.Name = "ButtonDeleteItem"
        '
        'ButtonMoveUp
        '
        Me.ButtonMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonMoveUp.Size = New System.Drawing.Size(80, 24)
        Me.ButtonMoveUp.Text = "Move Up"
        Me.ButtonMoveUp.Name = "ButtonMoveUp"
        '
        'ButtonMoveDown
        '
        Me.ButtonMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonMoveDown.Size = New System.Drawing.Size(80, 24)
        Me.ButtonMoveDown.Text = "Move Down"
        Me.ButtonMoveDown.Name = "ButtonMoveDown"
        '
        'PanelItem
        '
        Me.PanelItem.Controls.Add(Me.ButtonPickIcon)
        Me.PanelItem.Controls.Add(Me.TxtTarget)
        Me.PanelItem.Controls.Add(Me.Label4)
        Me.PanelItem.Controls.Add(Me.TxtIcon)
        Me.PanelItem.Controls.Add(Me.Label3)
        Me.PanelItem.Controls.Add(Me.Txtlabel)
        Me.PanelItem.Controls.Add(Me.Label2)
        Me.PanelItem.Controls.Add(Me.TxtPath)
        Me.PanelItem.Controls.Add(Me.Label1)
        Me.PanelItem.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelItem.Enabled = False
        Me.PanelItem.Location = New System.Drawing.Point(380, 27)
        Me.PanelItem.Size = New System.Drawing.Size(400, 385)
        Me.PanelItem.TabIndex = 2
        Me.PanelItem.Name = "PanelItem"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Path"
        Me.Label1.Name = "Label1"
        '
        'TxtPath
        '
        Me.TxtPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPath.Location = New System.Drawing.Point(90, 16)
        Me.TxtPath.Size = New System.Drawing.Size(290, 27)
        Me.TxtPath.TabIndex = 1
        Me.TxtPath.FormattingEnabled = True
        Me.TxtPath.Name = "TxtPath"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 55)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label"
        Me.Label2.Name = "Label2"
        '
        'Txtlabel
        '
        Me.Txtlabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txtlabel.Location = New System.Drawing.Point(90, 52)
        Me.Txtlabel.Size = New System.Drawing.Size(290, 27)
        Me.Txtlabel.TabIndex = 3
        Me.Txtlabel.Name = "Txtlabel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 91)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Icon"
        Me.Label3.Name = "Label3"
        '
        'TxtIcon
        '
        Me.TxtIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtIcon.Location = New System.Drawing.Point(90, 88)
        Me.TxtIcon.Size = New System.Drawing.Size(290, 27)
        Me.TxtIcon.TabIndex = 5
        Me.TxtIcon.Name = "TxtIcon"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 127)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Target"
        Me.Label4.Name = "Label4"
        '
        'TxtTarget
        '
        Me.TxtTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTarget.Location = New System.Drawing.Point(90, 124)
        Me.TxtTarget.Size = New System.Drawing.Size(290, 27)
        Me.TxtTarget.TabIndex = 7
        Me.TxtTarget.FormattingEnabled = True
        Me.TxtTarget.Items.AddRange(New Object() {"_self", "_parent", "_blank", "_top"})
        Me.TxtTarget.Name = "TxtTarget"
        '
        'ButtonPickIcon
        '
        Me.ButtonPickIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPickIcon.Location = New System.Drawing.Point(280, 164)
        Me.ButtonPickIcon.Size = New System.Drawing.Size(100, 30)
        Me.ButtonPickIcon.TabIndex = 8
        Me.ButtonPickIcon.Text = "Pick Icon..."
        Me.ButtonPickIcon.UseVisualStyleBackColor = True
        Me.ButtonPickIcon.Name = "ButtonPickIcon"
        '
        'MenuTreeView
        '
        Me.MenuTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuTreeView.HideSelection = False
        Me.MenuTreeView.Location = New System.Drawing.Point(0, 27)
        Me.MenuTreeView.Size = New System.Drawing.Size(380, 385)
        Me.MenuTreeView.TabIndex = 0
        Me.MenuTreeView.Name = "MenuTreeView"
        '
        'FormEditMenuItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(780, 460)
        Me.Controls.Add(Me.MenuTreeView)
        Me.Controls.Add(Me.PanelItem)
        Me.Controls.Add(Me.ToolStripMenu)
        Me.Controls.Add(Me.PanelButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.ButtonCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditMenuItems"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Menu Items"
        Me.PanelItem.ResumeLayout(False)
        Me.PanelItem.PerformLayout()
        Me.ToolStripMenu.ResumeLayout(False)
        Me.ToolStripMenu.PerformLayout()
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonAddItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonAddSubItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelItem As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPath As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtlabel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtIcon As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtTarget As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonPickIcon As System.Windows.Forms.Button
    Friend WithEvents MenuTreeView As System.Windows.Forms.TreeView
End Class
