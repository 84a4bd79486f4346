<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormManagePermissions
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User Roles")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormManagePermissions))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonDynamicPermission = New System.Windows.Forms.RadioButton()
        Me.GroupBoxDynamicPermissions = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.RadioButtonStaticPermission = New System.Windows.Forms.RadioButton()
        Me.GroupBoxStaticPermissions = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RadioButtonNoPermission = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridViewPermissions = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CheckBoxToggleCheckPermission = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxDynamicPermissions.SuspendLayout()
        Me.GroupBoxStaticPermissions.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridViewPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.RadioButtonDynamicPermission)
        Me.Panel1.Controls.Add(Me.GroupBoxDynamicPermissions)
        Me.Panel1.Controls.Add(Me.RadioButtonStaticPermission)
        Me.Panel1.Controls.Add(Me.GroupBoxStaticPermissions)
        Me.Panel1.Controls.Add(Me.RadioButtonNoPermission)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(1211, 90)
        Me.Panel1.TabIndex = 2
        '
        'RadioButtonDynamicPermission
        '
        Me.RadioButtonDynamicPermission.AutoSize = True
        Me.RadioButtonDynamicPermission.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonDynamicPermission.Location = New System.Drawing.Point(831, 4)
        Me.RadioButtonDynamicPermission.Name = "RadioButtonDynamicPermission"
        Me.RadioButtonDynamicPermission.Size = New System.Drawing.Size(207, 24)
        Me.RadioButtonDynamicPermission.TabIndex = 6
        Me.RadioButtonDynamicPermission.Text = "Dynamic Role Permission"
        Me.RadioButtonDynamicPermission.UseVisualStyleBackColor = True
        '
        'GroupBoxDynamicPermissions
        '
        Me.GroupBoxDynamicPermissions.Controls.Add(Me.Button2)
        Me.GroupBoxDynamicPermissions.Enabled = False
        Me.GroupBoxDynamicPermissions.Location = New System.Drawing.Point(820, 8)
        Me.GroupBoxDynamicPermissions.Name = "GroupBoxDynamicPermissions"
        Me.GroupBoxDynamicPermissions.Size = New System.Drawing.Size(263, 69)
        Me.GroupBoxDynamicPermissions.TabIndex = 8
        Me.GroupBoxDynamicPermissions.TabStop = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(37, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(181, 38)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Manage Tables"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RadioButtonStaticPermission
        '
        Me.RadioButtonStaticPermission.AutoSize = True
        Me.RadioButtonStaticPermission.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonStaticPermission.Location = New System.Drawing.Point(318, 4)
        Me.RadioButtonStaticPermission.Name = "RadioButtonStaticPermission"
        Me.RadioButtonStaticPermission.Size = New System.Drawing.Size(185, 24)
        Me.RadioButtonStaticPermission.TabIndex = 5
        Me.RadioButtonStaticPermission.Text = "Static Role Permission"
        Me.RadioButtonStaticPermission.UseVisualStyleBackColor = True
        '
        'GroupBoxStaticPermissions
        '
        Me.GroupBoxStaticPermissions.Controls.Add(Me.Label4)
        Me.GroupBoxStaticPermissions.Controls.Add(Me.ComboBox1)
        Me.GroupBoxStaticPermissions.Enabled = False
        Me.GroupBoxStaticPermissions.Location = New System.Drawing.Point(306, 8)
        Me.GroupBoxStaticPermissions.Name = "GroupBoxStaticPermissions"
        Me.GroupBoxStaticPermissions.Size = New System.Drawing.Size(319, 69)
        Me.GroupBoxStaticPermissions.TabIndex = 7
        Me.GroupBoxStaticPermissions.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 19)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "User Role Field"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(131, 30)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(174, 27)
        Me.ComboBox1.TabIndex = 1
        '
        'RadioButtonNoPermission
        '
        Me.RadioButtonNoPermission.AutoSize = True
        Me.RadioButtonNoPermission.Checked = True
        Me.RadioButtonNoPermission.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonNoPermission.ForeColor = System.Drawing.Color.Red
        Me.RadioButtonNoPermission.Location = New System.Drawing.Point(32, 17)
        Me.RadioButtonNoPermission.Name = "RadioButtonNoPermission"
        Me.RadioButtonNoPermission.Size = New System.Drawing.Size(167, 24)
        Me.RadioButtonNoPermission.TabIndex = 4
        Me.RadioButtonNoPermission.TabStop = True
        Me.RadioButtonNoPermission.Text = "No Role Permission"
        Me.RadioButtonNoPermission.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 608)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(1211, 54)
        Me.Panel2.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(1121, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 44)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Okay"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Enabled = False
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 137)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridViewPermissions)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Size = New System.Drawing.Size(1211, 471)
        Me.SplitContainer1.SplitterDistance = 298
        Me.SplitContainer1.SplitterWidth = 8
        Me.SplitContainer1.TabIndex = 7
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Indent = 22
        Me.TreeView1.ItemHeight = 32
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 71)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "UserRoles"
        TreeNode1.Text = "User Roles"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeView1.Size = New System.Drawing.Size(298, 400)
        Me.TreeView1.TabIndex = 26
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 40)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(298, 31)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.plus_24
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(133, 28)
        Me.ToolStripButton1.Text = "Add New Role"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.delete_sign_24
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(125, 28)
        Me.ToolStripButton2.Text = "Remove Role"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(298, 40)
        Me.Panel3.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 40)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Add Default Users Roles"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewPermissions
        '
        Me.DataGridViewPermissions.AllowUserToAddRows = False
        Me.DataGridViewPermissions.AllowUserToDeleteRows = False
        Me.DataGridViewPermissions.AllowUserToResizeColumns = False
        Me.DataGridViewPermissions.AllowUserToResizeRows = False
        Me.DataGridViewPermissions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewPermissions.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewPermissions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewPermissions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewPermissions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPermissions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPermissions.GridColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewPermissions.Location = New System.Drawing.Point(0, 44)
        Me.DataGridViewPermissions.MultiSelect = False
        Me.DataGridViewPermissions.Name = "DataGridViewPermissions"
        Me.DataGridViewPermissions.RowHeadersVisible = False
        Me.DataGridViewPermissions.RowHeadersWidth = 51
        Me.DataGridViewPermissions.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewPermissions.RowTemplate.Height = 30
        Me.DataGridViewPermissions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewPermissions.Size = New System.Drawing.Size(905, 427)
        Me.DataGridViewPermissions.TabIndex = 6
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.CheckBoxToggleCheckPermission)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(905, 44)
        Me.Panel4.TabIndex = 5
        '
        'CheckBoxToggleCheckPermission
        '
        Me.CheckBoxToggleCheckPermission.AutoSize = True
        Me.CheckBoxToggleCheckPermission.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBoxToggleCheckPermission.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxToggleCheckPermission.Location = New System.Drawing.Point(762, 0)
        Me.CheckBoxToggleCheckPermission.Name = "CheckBoxToggleCheckPermission"
        Me.CheckBoxToggleCheckPermission.Size = New System.Drawing.Size(143, 44)
        Me.CheckBoxToggleCheckPermission.TabIndex = 1
        Me.CheckBoxToggleCheckPermission.Text = "Toggle Check All"
        Me.CheckBoxToggleCheckPermission.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(905, 44)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Set Roles Permissions"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(1211, 47)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Role Base Access Control"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormManagePermissions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1211, 662)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormManagePermissions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Page Access Control Manage"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBoxDynamicPermissions.ResumeLayout(False)
        Me.GroupBoxStaticPermissions.ResumeLayout(False)
        Me.GroupBoxStaticPermissions.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DataGridViewPermissions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents DataGridViewPermissions As DataGridView
    Friend WithEvents CheckBoxToggleCheckPermission As CheckBox
    Friend WithEvents RadioButtonDynamicPermission As RadioButton
    Friend WithEvents RadioButtonStaticPermission As RadioButton
    Friend WithEvents RadioButtonNoPermission As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBoxStaticPermissions As GroupBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GroupBoxDynamicPermissions As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label1 As Label
End Class
