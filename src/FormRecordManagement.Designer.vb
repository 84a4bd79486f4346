<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRecordManagement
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
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Database Tables")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRecordManagement))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonOkay = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.DGUserRoles = New System.Windows.Forms.DataGridView()
        Me.LblPermissionStatus = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TxtAssignUserRec = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtAssignTo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtPostedUserRec = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPostedBy = New System.Windows.Forms.ComboBox()
        Me.PanelNoRoles = New System.Windows.Forms.Panel()
        Me.TxtListUserRecordsOnly = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DGUserRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelNoRoles.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.ButtonOkay)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 544)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(914, 57)
        Me.Panel2.TabIndex = 7
        '
        'ButtonOkay
        '
        Me.ButtonOkay.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOkay.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonOkay.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOkay.Image = My.Resources.Resources.ok_24
        Me.ButtonOkay.Location = New System.Drawing.Point(802, 5)
        Me.ButtonOkay.Name = "ButtonOkay"
        Me.ButtonOkay.Size = New System.Drawing.Size(108, 47)
        Me.ButtonOkay.TabIndex = 0
        Me.ButtonOkay.Text = "Okay"
        Me.ButtonOkay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonOkay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonOkay.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.SplitContainer1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 54)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(914, 490)
        Me.Panel3.TabIndex = 18
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 61)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGUserRoles)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LblPermissionStatus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Size = New System.Drawing.Size(904, 424)
        Me.SplitContainer1.SplitterDistance = 231
        Me.SplitContainer1.SplitterWidth = 7
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Indent = 24
        Me.TreeView1.ItemHeight = 26
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        TreeNode5.Name = "tables"
        TreeNode5.Text = "Database Tables"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        Me.TreeView1.Size = New System.Drawing.Size(231, 424)
        Me.TreeView1.TabIndex = 0
        '
        'DGUserRoles
        '
        Me.DGUserRoles.AllowUserToResizeRows = False
        Me.DGUserRoles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGUserRoles.BackgroundColor = System.Drawing.Color.White
        Me.DGUserRoles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGUserRoles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGUserRoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGUserRoles.GridColor = System.Drawing.Color.White
        Me.DGUserRoles.Location = New System.Drawing.Point(0, 273)
        Me.DGUserRoles.Name = "DGUserRoles"
        Me.DGUserRoles.RowHeadersWidth = 51
        Me.DGUserRoles.RowTemplate.Height = 24
        Me.DGUserRoles.Size = New System.Drawing.Size(666, 151)
        Me.DGUserRoles.TabIndex = 24
        '
        'LblPermissionStatus
        '
        Me.LblPermissionStatus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblPermissionStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblPermissionStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPermissionStatus.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LblPermissionStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPermissionStatus.Location = New System.Drawing.Point(0, 235)
        Me.LblPermissionStatus.Name = "LblPermissionStatus"
        Me.LblPermissionStatus.Padding = New System.Windows.Forms.Padding(3)
        Me.LblPermissionStatus.Size = New System.Drawing.Size(666, 38)
        Me.LblPermissionStatus.TabIndex = 25
        Me.LblPermissionStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.PanelNoRoles)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(666, 235)
        Me.Panel4.TabIndex = 23
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtPostedUserRec)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtPostedBy)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(646, 169)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select table field that match user record"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TxtAssignUserRec)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.TxtAssignTo)
        Me.Panel5.Location = New System.Drawing.Point(869, 74)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(305, 67)
        Me.Panel5.TabIndex = 31
        Me.Panel5.Visible = False
        '
        'TxtAssignUserRec
        '
        Me.TxtAssignUserRec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtAssignUserRec.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAssignUserRec.FormattingEnabled = True
        Me.TxtAssignUserRec.Items.AddRange(New Object() {"USER_ID", "USER_NAME"})
        Me.TxtAssignUserRec.Location = New System.Drawing.Point(313, 45)
        Me.TxtAssignUserRec.Name = "TxtAssignUserRec"
        Me.TxtAssignUserRec.Size = New System.Drawing.Size(196, 31)
        Me.TxtAssignUserRec.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label7.Location = New System.Drawing.Point(309, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 19)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Match Record By User"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.Label9.Location = New System.Drawing.Point(22, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(156, 19)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Record Assign to User"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label4.Location = New System.Drawing.Point(22, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 19)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Assign to Field"
        '
        'TxtAssignTo
        '
        Me.TxtAssignTo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAssignTo.FormattingEnabled = True
        Me.TxtAssignTo.Location = New System.Drawing.Point(26, 45)
        Me.TxtAssignTo.Name = "TxtAssignTo"
        Me.TxtAssignTo.Size = New System.Drawing.Size(234, 31)
        Me.TxtAssignTo.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(29, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 19)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Matched User Field"
        '
        'TxtPostedUserRec
        '
        Me.TxtPostedUserRec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtPostedUserRec.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostedUserRec.FormattingEnabled = True
        Me.TxtPostedUserRec.Items.AddRange(New Object() {"USER_ID", "USER_NAME"})
        Me.TxtPostedUserRec.Location = New System.Drawing.Point(178, 97)
        Me.TxtPostedUserRec.Name = "TxtPostedUserRec"
        Me.TxtPostedUserRec.Size = New System.Drawing.Size(381, 31)
        Me.TxtPostedUserRec.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(249, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 23)
        Me.Label6.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(29, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "User Record Field"
        '
        'TxtPostedBy
        '
        Me.TxtPostedBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtPostedBy.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostedBy.FormattingEnabled = True
        Me.TxtPostedBy.Location = New System.Drawing.Point(178, 60)
        Me.TxtPostedBy.Name = "TxtPostedBy"
        Me.TxtPostedBy.Size = New System.Drawing.Size(381, 31)
        Me.TxtPostedBy.TabIndex = 0
        '
        'PanelNoRoles
        '
        Me.PanelNoRoles.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelNoRoles.Controls.Add(Me.TxtListUserRecordsOnly)
        Me.PanelNoRoles.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelNoRoles.Location = New System.Drawing.Point(10, 179)
        Me.PanelNoRoles.Name = "PanelNoRoles"
        Me.PanelNoRoles.Size = New System.Drawing.Size(646, 46)
        Me.PanelNoRoles.TabIndex = 27
        '
        'TxtListUserRecordsOnly
        '
        Me.TxtListUserRecordsOnly.AutoSize = True
        Me.TxtListUserRecordsOnly.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtListUserRecordsOnly.Location = New System.Drawing.Point(33, 11)
        Me.TxtListUserRecordsOnly.Name = "TxtListUserRecordsOnly"
        Me.TxtListUserRecordsOnly.Size = New System.Drawing.Size(188, 24)
        Me.TxtListUserRecordsOnly.TabIndex = 0
        Me.TxtListUserRecordsOnly.Text = "List User Records Only"
        Me.TxtListUserRecordsOnly.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(6)
        Me.Label2.Size = New System.Drawing.Size(904, 56)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "This allows user to  manage records that belongs to them. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please Note: The table must con" &
    "tain a field that identify the user. "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "administrator-48.png")
        Me.ImageList1.Images.SetKeyName(1, "cancel-48.png")
        Me.ImageList1.Images.SetKeyName(2, "showproperty48.png")
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Image = My.Resources.Resources.administrator_48
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(6)
        Me.Label10.Size = New System.Drawing.Size(914, 54)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Record Managment"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormRecordManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(914, 601)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label10)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormRecordManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Record Settings"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DGUserRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanelNoRoles.ResumeLayout(False)
        Me.PanelNoRoles.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonOkay As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtPostedBy As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtAssignTo As ComboBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents DGUserRoles As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtAssignUserRec As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtPostedUserRec As ComboBox
    Friend WithEvents LblPermissionStatus As Label
    Friend WithEvents PanelNoRoles As Panel
    Friend WithEvents TxtListUserRecordsOnly As CheckBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Label2 As Label
    Friend WithEvents Label10 As Label
End Class
