<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMenuConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMenuConfiguration))
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menu Items")
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtCheckLightText = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtMenuPos = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtMenuBg = New System.Windows.Forms.ComboBox()
        Me.TxtSubMenuStyle = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtMenuStyle = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.MenuTreeView = New System.Windows.Forms.TreeView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txtlabel = New System.Windows.Forms.TextBox()
        Me.TxtIcon = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtPath = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxtTarget = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewMenuList = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridViewSubMenuList = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBoxAccordionBehavior = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridViewMenuList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSubMenuList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.CheckBoxAccordionBehavior)
        Me.Panel1.Controls.Add(Me.TxtCheckLightText)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.TxtMenuPos)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtMenuBg)
        Me.Panel1.Controls.Add(Me.TxtSubMenuStyle)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TxtMenuStyle)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(958, 78)
        Me.Panel1.TabIndex = 7
        '
        'TxtCheckLightText
        '
        Me.TxtCheckLightText.AutoSize = True
        Me.TxtCheckLightText.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCheckLightText.Location = New System.Drawing.Point(1195, 30)
        Me.TxtCheckLightText.Name = "TxtCheckLightText"
        Me.TxtCheckLightText.Size = New System.Drawing.Size(137, 23)
        Me.TxtCheckLightText.TabIndex = 18
        Me.TxtCheckLightText.Text = "Light Text Color"
        Me.TxtCheckLightText.UseVisualStyleBackColor = True
        Me.TxtCheckLightText.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(1083, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 20)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Side Position"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label12.Visible = False
        '
        'TxtMenuPos
        '
        Me.TxtMenuPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtMenuPos.FormattingEnabled = True
        Me.TxtMenuPos.Items.AddRange(New Object() {"Left", "Right"})
        Me.TxtMenuPos.Location = New System.Drawing.Point(1087, 36)
        Me.TxtMenuPos.Name = "TxtMenuPos"
        Me.TxtMenuPos.Size = New System.Drawing.Size(154, 27)
        Me.TxtMenuPos.TabIndex = 16
        Me.TxtMenuPos.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label11.Location = New System.Drawing.Point(1277, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 20)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Side Menu Bg"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.Visible = False
        '
        'TxtMenuBg
        '
        Me.TxtMenuBg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtMenuBg.FormattingEnabled = True
        Me.TxtMenuBg.Items.AddRange(New Object() {"primary", "secondary", "success", "info", "danger", "warning", "danger", "white", "light", "dark"})
        Me.TxtMenuBg.Location = New System.Drawing.Point(1281, 45)
        Me.TxtMenuBg.Name = "TxtMenuBg"
        Me.TxtMenuBg.Size = New System.Drawing.Size(154, 27)
        Me.TxtMenuBg.TabIndex = 14
        Me.TxtMenuBg.Visible = False
        '
        'TxtSubMenuStyle
        '
        Me.TxtSubMenuStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtSubMenuStyle.FormattingEnabled = True
        Me.TxtSubMenuStyle.Items.AddRange(New Object() {"Nav-Tabs", "Nav-Pills", "Dropdown"})
        Me.TxtSubMenuStyle.Location = New System.Drawing.Point(1051, 33)
        Me.TxtSubMenuStyle.Name = "TxtSubMenuStyle"
        Me.TxtSubMenuStyle.Size = New System.Drawing.Size(138, 27)
        Me.TxtSubMenuStyle.TabIndex = 13
        Me.TxtSubMenuStyle.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(1357, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 20)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Sub Menu Style"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(195, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 20)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Menu Style"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtMenuStyle
        '
        Me.TxtMenuStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtMenuStyle.FormattingEnabled = True
        Me.TxtMenuStyle.Location = New System.Drawing.Point(305, 30)
        Me.TxtMenuStyle.Name = "TxtMenuStyle"
        Me.TxtMenuStyle.Size = New System.Drawing.Size(275, 27)
        Me.TxtMenuStyle.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 78)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project Menu"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "bottom_navigation_toolbar-48.png")
        Me.ImageList1.Images.SetKeyName(1, "delete_property-48.png")
        Me.ImageList1.Images.SetKeyName(2, "delete_sign-48.png")
        Me.ImageList1.Images.SetKeyName(3, "edit_property-48.png")
        Me.ImageList1.Images.SetKeyName(4, "help-48.png")
        Me.ImageList1.Images.SetKeyName(5, "open_in_browser-48.png")
        Me.ImageList1.Images.SetKeyName(6, "php-48.png")
        Me.ImageList1.Images.SetKeyName(7, "plugin-48.png")
        Me.ImageList1.Images.SetKeyName(8, "system_task-48.png")
        Me.ImageList1.Images.SetKeyName(9, "top_navigation_toolbar-48.png")
        Me.ImageList1.Images.SetKeyName(10, "about-48.png")
        Me.ImageList1.Images.SetKeyName(11, "cancel-48.png")
        Me.ImageList1.Images.SetKeyName(12, "info-48.png")
        Me.ImageList1.Images.SetKeyName(13, "menu-48.png")
        Me.ImageList1.Images.SetKeyName(14, "ok-48.png")
        Me.ImageList1.Images.SetKeyName(15, "plus-48.png")
        Me.ImageList1.Images.SetKeyName(16, "refresh-48.png")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 78)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(958, 452)
        Me.SplitContainer1.SplitterDistance = 437
        Me.SplitContainer1.TabIndex = 8
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.MenuTreeView)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel5)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Txtlabel)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TxtIcon)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TxtPath)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TxtTarget)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer3.Size = New System.Drawing.Size(958, 452)
        Me.SplitContainer3.SplitterDistance = 301
        Me.SplitContainer3.SplitterWidth = 8
        Me.SplitContainer3.TabIndex = 7
        '
        'MenuTreeView
        '
        Me.MenuTreeView.AllowDrop = True
        Me.MenuTreeView.BackColor = System.Drawing.Color.White
        Me.MenuTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MenuTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuTreeView.FullRowSelect = True
        Me.MenuTreeView.HideSelection = False
        Me.MenuTreeView.Indent = 18
        Me.MenuTreeView.ItemHeight = 22
        Me.MenuTreeView.Location = New System.Drawing.Point(50, 0)
        Me.MenuTreeView.Name = "MenuTreeView"
        TreeNode11.Name = "Node0"
        TreeNode11.Text = "Menu Items"
        Me.MenuTreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode11})
        Me.MenuTreeView.Size = New System.Drawing.Size(251, 452)
        Me.MenuTreeView.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.ToolStrip1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(50, 452)
        Me.Panel5.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.ToolStripButton6, Me.ToolStripSeparator5, Me.ToolStripButton5, Me.ToolStripSeparator1, Me.ToolStripButton3})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(50, 144)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.up_24
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(48, 28)
        Me.ToolStripButton1.Text = "Move Down"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.ToolTipText = "Move Up"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(48, 6)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.down_24
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(48, 28)
        Me.ToolStripButton2.Tag = ""
        Me.ToolStripButton2.Text = "Move Down"
        Me.ToolStripButton2.ToolTipText = "Move Down"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(48, 6)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.plus_24
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(48, 28)
        Me.ToolStripButton4.Text = "Add Menu"
        Me.ToolStripButton4.ToolTipText = "Add Menu Item"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(48, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.search_24
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(48, 28)
        Me.ToolStripButton6.Text = "Add Menu"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = "Add Menu Item"
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(48, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.link_24
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(48, 28)
        Me.ToolStripButton5.Text = "Add Menu"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = "Add Action button"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(48, 6)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.delete_sign_24
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(48, 28)
        Me.ToolStripButton3.Text = "Remove"
        Me.ToolStripButton3.ToolTipText = "Delete Menu Item"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(29, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(187, 30)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Menu Properties"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Display Label"
        '
        'Txtlabel
        '
        Me.Txtlabel.Location = New System.Drawing.Point(151, 180)
        Me.Txtlabel.Name = "Txtlabel"
        Me.Txtlabel.Size = New System.Drawing.Size(338, 26)
        Me.Txtlabel.TabIndex = 3
        '
        'TxtIcon
        '
        Me.TxtIcon.Location = New System.Drawing.Point(151, 277)
        Me.TxtIcon.Name = "TxtIcon"
        Me.TxtIcon.Size = New System.Drawing.Size(264, 26)
        Me.TxtIcon.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 228)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Target"
        '
        'TxtPath
        '
        Me.TxtPath.FormattingEnabled = True
        Me.TxtPath.Location = New System.Drawing.Point(152, 129)
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.Size = New System.Drawing.Size(338, 27)
        Me.TxtPath.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(421, 276)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 26)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Pick"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TxtTarget
        '
        Me.TxtTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtTarget.FormattingEnabled = True
        Me.TxtTarget.Items.AddRange(New Object() {"_self", "_parent", "_blank", "_top"})
        Me.TxtTarget.Location = New System.Drawing.Point(151, 228)
        Me.TxtTarget.Name = "TxtTarget"
        Me.TxtTarget.Size = New System.Drawing.Size(338, 27)
        Me.TxtTarget.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Path"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(30, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 20)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Menu Icon"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Location = New System.Drawing.Point(853, 180)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridViewMenuList)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridViewSubMenuList)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer2.Size = New System.Drawing.Size(473, 379)
        Me.SplitContainer2.SplitterDistance = 237
        Me.SplitContainer2.SplitterWidth = 6
        Me.SplitContainer2.TabIndex = 5
        '
        'DataGridViewMenuList
        '
        Me.DataGridViewMenuList.AllowUserToResizeRows = False
        Me.DataGridViewMenuList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMenuList.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewMenuList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewMenuList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewMenuList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMenuList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMenuList.GridColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewMenuList.Location = New System.Drawing.Point(0, 39)
        Me.DataGridViewMenuList.MultiSelect = False
        Me.DataGridViewMenuList.Name = "DataGridViewMenuList"
        Me.DataGridViewMenuList.RowHeadersVisible = False
        Me.DataGridViewMenuList.RowHeadersWidth = 51
        Me.DataGridViewMenuList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewMenuList.RowTemplate.Height = 30
        Me.DataGridViewMenuList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewMenuList.Size = New System.Drawing.Size(237, 340)
        Me.DataGridViewMenuList.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(237, 39)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Menus"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewSubMenuList
        '
        Me.DataGridViewSubMenuList.AllowUserToResizeRows = False
        Me.DataGridViewSubMenuList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSubMenuList.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewSubMenuList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewSubMenuList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewSubMenuList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSubMenuList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSubMenuList.GridColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewSubMenuList.Location = New System.Drawing.Point(0, 39)
        Me.DataGridViewSubMenuList.MultiSelect = False
        Me.DataGridViewSubMenuList.Name = "DataGridViewSubMenuList"
        Me.DataGridViewSubMenuList.RowHeadersVisible = False
        Me.DataGridViewSubMenuList.RowHeadersWidth = 51
        Me.DataGridViewSubMenuList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewSubMenuList.RowTemplate.Height = 30
        Me.DataGridViewSubMenuList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSubMenuList.Size = New System.Drawing.Size(230, 340)
        Me.DataGridViewSubMenuList.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 39)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Menu Sub Menu"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(96, 100)
        Me.Panel4.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 530)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(958, 61)
        Me.Panel2.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(837, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 41)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBoxAccordionBehavior
        '
        Me.CheckBoxAccordionBehavior.AutoSize = True
        Me.CheckBoxAccordionBehavior.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAccordionBehavior.Location = New System.Drawing.Point(648, 33)
        Me.CheckBoxAccordionBehavior.Name = "CheckBoxAccordionBehavior"
        Me.CheckBoxAccordionBehavior.Size = New System.Drawing.Size(192, 23)
        Me.CheckBoxAccordionBehavior.TabIndex = 19
        Me.CheckBoxAccordionBehavior.Text = "Use Accordion Behavior"
        Me.CheckBoxAccordionBehavior.UseVisualStyleBackColor = True
        '
        'FormMenuConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(958, 591)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMenuConfiguration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Menu Configuration"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridViewMenuList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSubMenuList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents DataGridViewMenuList As DataGridView
    Friend WithEvents DataGridViewSubMenuList As DataGridView
    Friend WithEvents Label3 As Label
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents MenuTreeView As TreeView
    Friend WithEvents Txtlabel As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtTarget As ComboBox
    Friend WithEvents Button2 As Button
    Friend WithEvents TxtIcon As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtPath As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtMenuStyle As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtSubMenuStyle As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtMenuPos As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtMenuBg As ComboBox
    Friend WithEvents TxtCheckLightText As CheckBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents CheckBoxAccordionBehavior As CheckBox
End Class
