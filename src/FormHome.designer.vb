<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormHome
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer.
    '`components` is declared in FormHome.ComponentTags.vb and disposed by the Dispose override in FormHome.ToolbarHandlers.vb.
    'Controls that no code uses and that have no natural place (SplitContainer6, SplitContainerPageControlProperties,
    'RichTextBox1, Panel11, Panel15, Panel16, ActActionPageInlineEditPanel, two separators) are created but not placed.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripProgressBar1 = New ToolStripProgressBar()
        Me.RemoveCustomView = New ToolStripMenuItem()
        Me.CreateCustomView = New ToolStripMenuItem()
        Me.UpdateCustomView = New ToolStripMenuItem()
        Me.CreateDatabaseViewToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripButton16 = New ToolStripButton()
        Me.PanelAllComponent = New Panel()
        Me.Panel6 = New Panel()
        Me.LabelCurrentPageProperties = New Label()
        Me.BackgroundWorkerSyncDataBase = New System.ComponentModel.BackgroundWorker()
        Me.DropDatabaseView = New ToolStripMenuItem()
        Me.ToolStripSeparator9 = New ToolStripSeparator()
        Me.ToolStripSeparator8 = New ToolStripSeparator()
        Me.ToolStripSeparator7 = New ToolStripSeparator()
        Me.ButtonAddActionField = New ToolStripButton()
        Me.ButtonEditActionField = New ToolStripButton()
        Me.ButtonDeleteActionField = New ToolStripButton()
        Me.ToolStripSeparator10 = New ToolStripSeparator()
        Me.ToolStripSeparator12 = New ToolStripSeparator()
        Me.ToolStripSeparator11 = New ToolStripSeparator()
        Me.RadioButtonNoneField = New RadioButton()
        Me.SetAsPrimaryKeyToolStripMenuItem = New ToolStripMenuItem()
        Me.RemovePrimaryKeyToolStripMenuItem = New ToolStripMenuItem()
        Me.Panel3 = New Panel()
        Me.Button6 = New Button()
        Me.TextBoxPreviewUrl = New TextBox()
        Me.Button7 = New Button()
        Me.PublishCurrentFilePath = New ToolStripStatusLabel()
        Me.ToolStripButton8 = New ToolStripButton()
        Me.TabControlPageDesign = New TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel7 = New Panel()
        Me.PageCombobox = New ComboBox()
        Me.Label16 = New Label()
        Me.SplitContainer3 = New SplitContainer()
        Me.Panel8 = New Panel()
        Me.SplitContainer4 = New SplitContainer()
        Me.TreeViewComponents = New TreeView()
        Me.Label18 = New Label()
        Me.TreeViewPageComponents = New TreeView()
        Me.Label2 = New Label()
        Me.ToolStrip4 = New ToolStrip()
        Me.ButtonDeletePageComponent = New ToolStripButton()
        Me.Panel12 = New Panel()
        Me.LabelCurrentPageComponent = New Label()
        Me.ButtonNewSectionComponent = New Button()
        Me.ButtonNewColumnComponent = New Button()
        Me.PageComponentPropertyGrid = New PropertyGrid()
        Me.Label1 = New Label()
        Me.ImageList2 = New ImageList(Me.components)
        Me.ToolStripButtonMultiLang = New ToolStripButton()
        Me.ToolStrip5 = New ToolStrip()
        Me.ResetViewButton1 = New ToolStripButton()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.PageViewEditorBrowser = New WebBrowser()
        Me.EditorToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripButtonSaveProject = New ToolStripButton()
        Me.ToolStripButtonProjectSettings = New ToolStripButton()
        Me.ToolStripButton2 = New ToolStripButton()
        Me.ToolStrip2 = New ToolStrip()
        Me.DatabaseTreeView = New TreeView()
        Me.TabControlWholePage = New TabControl()
        Me.ConnectedDatabaseLabel = New Label()
        Me.MenuStrip1 = New MenuStrip()
        Me.FileToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStrip1 = New ToolStrip()
        Me.ToolStripButtonOpenProject = New ToolStripButton()
        Me.ToolStripButton4 = New ToolStripButton()
        Me.HelpToolStripMenuItem = New ToolStripMenuItem()
        Me.StatusStrip1 = New StatusStrip()
        Me.ToolStripButton7 = New ToolStripButton()
        Me.ToolStripButton9 = New ToolStripButton()
        Me.ImageList1 = New ImageList(Me.components)
        Me.SplitContainer1 = New SplitContainer()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.FolderBrowserDialog1 = New FolderBrowserDialog()
        Me.HelpProvider1 = New HelpProvider()
        Me.DBTreeViewContextMenu = New ContextMenuStrip(Me.components)
        Me.SplitContainerPageControlProperties = New SplitContainer()
        Me.Panel11 = New Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer6 = New SplitContainer()
        Me.RichTextBox1 = New RichTextBox()
        Me.Panel17 = New Panel()
        Me.Panel15 = New Panel()
        Me.Label6 = New Label()
        Me.Panel18 = New Panel()
        Me.ToolStripButton10 = New ToolStripButton()
        Me.FlowLayoutPanel1 = New FlowLayoutPanel()
        Me.ThemeToolStripMenuItem = New ToolStripMenuItem()
        Me.WordWrapToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator14 = New ToolStripSeparator()
        Me.ToolStripButton20 = New ToolStripButton()
        Me.ToolStripSeparator16 = New ToolStripSeparator()
        Me.ToolStripButton17 = New ToolStripButton()
        Me.Panel2 = New Panel()
        Me.Panel1 = New Panel()
        Me.ToolStrip7 = New ToolStrip()
        Me.ButtonCreateActionPage = New ToolStripButton()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.ButtonDuplicateActionPage = New ToolStripButton()
        Me.ToolStripSeparator15 = New ToolStripSeparator()
        Me.ButtonRemoveDataView = New ToolStripButton()
        Me.ButtonCreateViewPage = New ToolStripButton()
        Me.ToolStrip8 = New ToolStrip()
        Me.ToolStripButton12 = New ToolStripButton()
        Me.ToolStripSeparator17 = New ToolStripSeparator()
        Me.BtnManageDB = New ToolStripButton()
        Me.ViewHelperToolStripMenuItem = New ToolStripMenuItem()
        Me.ActActionPageInlineEditPanel = New Panel()
        Me.ToolStripButton18 = New ToolStripButton()
        Me.BtnWebForward = New Button()
        Me.BtnPrevBack = New Button()
        Me.ToolStripMenuItem2 = New ToolStripMenuItem()
        Me.ToolStripButton19 = New ToolStripButton()
        Me.ToolStripButton21 = New ToolStripButton()
        Me.ToolStrip6 = New ToolStrip()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.SplitContainer7 = New SplitContainer()
        Me.TreeViewProjectDirectory = New TreeView()
        Me.ListViewDirectoryExplorer = New ListView()
        Me.ImageList3 = New ImageList(Me.components)
        Me.ToolStrip9 = New ToolStrip()
        Me.ToolStripButton24 = New ToolStripButton()
        Me.ToolStripSeparator19 = New ToolStripSeparator()
        Me.ToolStripButton25 = New ToolStripButton()
        Me.ToolStripButton15 = New ToolStripButton()
        Me.ToolStripButton22 = New ToolStripButton()
        Me.ToolStripDashboard = New ToolStrip()
        Me.LabelDashboardStatus = New ToolStripLabel()
        Me.BtnAddDashboard = New ToolStripButton()
        Me.BtnRemoveDashboard = New ToolStripButton()
        Me.ToolStripButtonPreviewBrowser = New ToolStripSplitButton()
        Me.EdgeToolStripMenuItem = New ToolStripMenuItem()
        Me.ChromeToolStripMenuItem = New ToolStripMenuItem()
        Me.FirefoxToolStripMenuItem = New ToolStripMenuItem()
        Me.InternetExplorerToolStripMenuItem = New ToolStripMenuItem()
        Me.CheckBoxToggleActionFields = New CheckBox()
        Me.ActiveActionFieldsDataGridView = New DataGridView()
        Me.PropertyGridFormTextbox = New PropertyGrid()
        Me.TabControlPageControlProperties = New TabControl()
        Me.TabPageFormTag = New System.Windows.Forms.TabPage()
        Me.TabPageListTag = New System.Windows.Forms.TabPage()
        Me.TabPageViewTag = New System.Windows.Forms.TabPage()
        Me.CheckBoxToggleActions = New CheckBox()
        Me.ToolStripButton6 = New ToolStripButton()
        Me.ToolStripSeparator18 = New ToolStripSeparator()
        Me.ToolStripButtonExportProject = New ToolStripButton()
        Me.LabelProjectCurrentPath = New TextBox()
        Me.Panel9 = New Panel()
        Me.Button1 = New Button()
        Me.PageDesignContextMenu = New ContextMenuStrip(Me.components)
        Me.MenuCopyComponent = New ToolStripMenuItem()
        Me.MenuPasteComponent = New ToolStripMenuItem()
        Me.ToolStripSeparator13 = New ToolStripSeparator()
        Me.MenuDeleteComponent = New ToolStripMenuItem()
        Me.ToolStripSeparator20 = New ToolStripSeparator()
        Me.MenuMoveUpComponent = New ToolStripMenuItem()
        Me.MenuMoveDownComponent = New ToolStripMenuItem()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.ToolStripButton3 = New ToolStripButton()
        Me.ToolStripSeparator22 = New ToolStripSeparator()
        Me.ToolStripSeparator23 = New ToolStripSeparator()
        Me.ToolStripButtonReportDesign = New ToolStripButton()
        Me.ToolStripButton13 = New ToolStripButton()
        Me.ToolStripButtonProjectTheme = New ToolStripButton()
        Me.ToolStripButtonChangeDatabase = New ToolStripButton()
        Me.PropertyGridListTagProperty = New PropertyGrid()
        Me.PropertyGridViewTagProperty = New PropertyGrid()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.ProjectMsgStatus = New ToolStripStatusLabel()
        Me.TimerFlashMsg = New Timer(Me.components)
        Me.RadioButtonTextboxField = New RadioButton()
        Me.RadioButtonSelectField = New RadioButton()
        Me.RadioButtonRadioField = New RadioButton()
        Me.RadioButtonCheckboxField = New RadioButton()
        Me.RadioButtonTextareaField = New RadioButton()
        Me.RadioButtonFileField = New RadioButton()
        Me.SplitContainerPageFieldAndControlProperties = New SplitContainer()
        Me.ToolStrip3 = New ToolStrip()
        Me.ToolStripButtonMoveActionFieldUp = New ToolStripButton()
        Me.ToolStripButtonMoveActionFieldDown = New ToolStripButton()
        Me.Panel16 = New Panel()
        Me.Label8 = New Label()
        Me.SplitContainerPageControlAndActionPages = New SplitContainer()
        Me.LabelCurrentDBtable = New Label()
        Me.DataGridViewActionPages = New DataGridView()
        Me.UpdateDatabaseView = New ToolStripMenuItem()
        Me.Panel13 = New Panel()
        Me.LabelCurrentFieldProperties = New Label()
        Me.SplitContainertableandfields = New SplitContainer()
        Me.DataGridViewTablesDetail = New DataGridView()
        Me.Panel4 = New Panel()
        Me.LabelCurrentPageFields = New Label()
        Me.SplitContainer2 = New SplitContainer()
        Me.Panel5 = New Panel()
        Me.Label4 = New Label()
        Me.ActTablePropertyGrid = New PropertyGrid()
        Me.BackgroundWorkerPublish = New System.ComponentModel.BackgroundWorker()
        Me.PreviewWebView = New WebBrowser()
        Me.NewProjectToolStripMenuItem = New ToolStripMenuItem()
        Me.OpenProjectToolStripMenuItem = New ToolStripMenuItem()
        Me.SaveProjectToolStripMenuItem = New ToolStripMenuItem()
        Me.SaveProjectAsToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ExitApllicationToolStripMenuItem = New ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New ToolStripMenuItem()
        Me.SystemTutorialToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.FaceBookToolStripMenuItem = New ToolStripMenuItem()
        Me.GitHubToolStripMenuItem = New ToolStripMenuItem()
        Me.TwitterToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.DonateToolStripMenuItem = New ToolStripMenuItem()
        Me.SplitContainer5 = New SplitContainer()
        Me.PropertyGridPageProperty = New PropertyGrid()
        ' The parents of the split containers keep their layout suspended, so each splitter distance is kept
        ' against the designed size rather than squeezed to a default-sized parent.
        Me.PanelAllComponent.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SplitContainertableandfields.Panel1.SuspendLayout()
        Me.SplitContainertableandfields.Panel2.SuspendLayout()
        Me.SplitContainerPageControlAndActionPages.Panel1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.EditorToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.NewProjectToolStripMenuItem, Me.OpenProjectToolStripMenuItem, Me.SaveProjectToolStripMenuItem, Me.SaveProjectAsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ExitApllicationToolStripMenuItem})
        Me.FileToolStripMenuItem.Text = "&File"
        Me.NewProjectToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.N
        Me.NewProjectToolStripMenuItem.Text = "&New Project"
        Me.OpenProjectToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.O
        Me.OpenProjectToolStripMenuItem.Text = "&Open Project"
        Me.SaveProjectToolStripMenuItem.Enabled = False
        Me.SaveProjectToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.S
        Me.SaveProjectToolStripMenuItem.Text = "&Save Project"
        Me.SaveProjectAsToolStripMenuItem.Enabled = False
        Me.SaveProjectAsToolStripMenuItem.Text = "Save Project &As..."
        Me.ToolStripMenuItem2.Text = "&General Settings"
        Me.ExitApllicationToolStripMenuItem.Text = "E&xit"
        Me.EditorToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ThemeToolStripMenuItem, Me.WordWrapToolStripMenuItem, Me.ToolStripSeparator14, Me.ViewHelperToolStripMenuItem})
        Me.EditorToolStripMenuItem.Enabled = False
        Me.EditorToolStripMenuItem.Text = "&Editor"
        Me.ThemeToolStripMenuItem.Text = "Theme"
        Me.WordWrapToolStripMenuItem.Text = "Word Wrap"
        Me.WordWrapToolStripMenuItem.Visible = False
        Me.ViewHelperToolStripMenuItem.Text = "View Helper"
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.AboutToolStripMenuItem, Me.SupportToolStripMenuItem, Me.SystemTutorialToolStripMenuItem, Me.ToolStripSeparator1, Me.FaceBookToolStripMenuItem, Me.GitHubToolStripMenuItem, Me.TwitterToolStripMenuItem, Me.ToolStripSeparator3, Me.DonateToolStripMenuItem})
        Me.HelpToolStripMenuItem.Text = "&Help"
        Me.AboutToolStripMenuItem.Text = "About"
        Me.SupportToolStripMenuItem.Text = "Support"
        Me.SystemTutorialToolStripMenuItem.Text = "Tutorial"
        Me.FaceBookToolStripMenuItem.Text = "Facebook"
        Me.GitHubToolStripMenuItem.Text = "GitHub"
        Me.TwitterToolStripMenuItem.Text = "Twitter"
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'ToolStrip1: project toolbar
        '
        Me.ToolStrip1.ImageScalingSize = New Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButtonOpenProject, Me.ToolStripButtonSaveProject, Me.ToolStripSeparator22, Me.ToolStripButtonProjectSettings, Me.ToolStripButton2, Me.ToolStripButtonPreviewBrowser, Me.ToolStripButtonExportProject, Me.ToolStripButton21, Me.ToolStripSeparator23, Me.ToolStripButtonProjectTheme, Me.ToolStripButtonReportDesign, Me.ToolStripButtonChangeDatabase})
        Me.ToolStripButton4.Image = My.Resources.Resources.createnew48
        Me.ToolStripButton4.Text = "New Project"
        Me.ToolStripButtonOpenProject.Image = My.Resources.Resources.opened_folder_48
        Me.ToolStripButtonOpenProject.Text = "Open Project"
        Me.ToolStripButtonSaveProject.Enabled = False
        Me.ToolStripButtonSaveProject.Image = My.Resources.Resources.save48
        Me.ToolStripButtonSaveProject.Text = "Save Project"
        Me.ToolStripButtonProjectSettings.Enabled = False
        Me.ToolStripButtonProjectSettings.Image = My.Resources.Resources.settings48
        Me.ToolStripButtonProjectSettings.Text = "Publish Settings"
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Image = My.Resources.Resources.upload_48
        Me.ToolStripButton2.Text = "Publish"
        Me.ToolStripButtonPreviewBrowser.DropDownItems.AddRange(New ToolStripItem() {Me.EdgeToolStripMenuItem, Me.ChromeToolStripMenuItem, Me.FirefoxToolStripMenuItem, Me.InternetExplorerToolStripMenuItem})
        Me.ToolStripButtonPreviewBrowser.Enabled = False
        Me.ToolStripButtonPreviewBrowser.Image = My.Resources.Resources.open_in_browser_48
        Me.ToolStripButtonPreviewBrowser.Text = "Preview In Browser"
        Me.EdgeToolStripMenuItem.Checked = True
        Me.EdgeToolStripMenuItem.Text = "Edge"
        Me.ChromeToolStripMenuItem.Text = "Chrome"
        Me.FirefoxToolStripMenuItem.Text = "Firefox"
        Me.InternetExplorerToolStripMenuItem.Text = "Internet Explorer"
        Me.ToolStripButtonExportProject.Enabled = False
        Me.ToolStripButtonExportProject.Image = My.Resources.Resources.download_48
        Me.ToolStripButtonExportProject.Text = "Export Project"
        Me.ToolStripButton21.Enabled = False
        Me.ToolStripButton21.Visible = False
        Me.ToolStripButtonProjectTheme.Enabled = False
        Me.ToolStripButtonProjectTheme.Image = My.Resources.Resources.template_24
        Me.ToolStripButtonProjectTheme.Text = "Project Theme"
        Me.ToolStripButtonReportDesign.Enabled = False
        Me.ToolStripButtonReportDesign.Image = My.Resources.Resources.linechart48
        Me.ToolStripButtonReportDesign.Text = "Chart Reports"
        Me.ToolStripButtonChangeDatabase.Image = My.Resources.Resources.database_48
        Me.ToolStripButtonChangeDatabase.Text = "Change Database"
        '
        'ToolStrip2: project features, enabled once the database has tables
        '
        Me.ToolStrip2.Enabled = False
        Me.ToolStrip2.Items.AddRange(New ToolStripItem() {Me.ToolStripButton7, Me.ToolStripButton9, Me.ToolStripButton20, Me.ToolStripSeparator16, Me.ToolStripButton10, Me.ToolStripButtonMultiLang, Me.ToolStripButton13, Me.ToolStripSeparator18, Me.ToolStripButton6, Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripSeparator7, Me.ToolStripButton16, Me.ToolStripButton8})
        Me.ToolStripButton7.Image = My.Resources.Resources.lock_24
        Me.ToolStripButton7.Text = "Login && Registration"
        Me.ToolStripButton9.Image = My.Resources.Resources.administrator_24
        Me.ToolStripButton9.Text = "Roles && Permissions"
        Me.ToolStripButton20.Image = My.Resources.Resources.checklist_24
        Me.ToolStripButton20.Text = "User Records"
        Me.ToolStripButton10.Image = My.Resources.Resources.menu_24
        Me.ToolStripButton10.Text = "Menus"
        Me.ToolStripButtonMultiLang.Image = My.Resources.Resources.globe_24
        Me.ToolStripButtonMultiLang.Text = "Languages"
        Me.ToolStripButton13.Image = My.Resources.Resources.flow_chart_24
        Me.ToolStripButton13.Text = "Page Events"
        Me.ToolStripButton6.Image = My.Resources.Resources.report_card_24
        Me.ToolStripButton6.Text = "Audit Trail"
        Me.ToolStripButton1.Image = My.Resources.Resources.system_task_24
        Me.ToolStripButton1.Text = "Record Timestamp"
        Me.ToolStripButton3.Image = My.Resources.Resources.empty_trash_24
        Me.ToolStripButton3.Text = "Soft Delete"
        Me.ToolStripButton16.Image = My.Resources.Resources.css_24
        Me.ToolStripButton16.Text = "Custom CSS"
        Me.ToolStripButton8.Image = My.Resources.Resources.js_24
        Me.ToolStripButton8.Text = "Custom JS"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.ProjectMsgStatus, Me.ToolStripProgressBar1, Me.PublishCurrentFilePath})
        Me.ProjectMsgStatus.Spring = True
        Me.ProjectMsgStatus.TextAlign = ContentAlignment.MiddleLeft
        Me.ToolStripProgressBar1.Size = New Size(200, 16)
        '
        'DBTreeViewContextMenu
        '
        Me.DBTreeViewContextMenu.Items.AddRange(New ToolStripItem() {Me.SetAsPrimaryKeyToolStripMenuItem, Me.RemovePrimaryKeyToolStripMenuItem, Me.CreateCustomView, Me.UpdateCustomView, Me.RemoveCustomView, Me.CreateDatabaseViewToolStripMenuItem, Me.UpdateDatabaseView, Me.DropDatabaseView})
        Me.SetAsPrimaryKeyToolStripMenuItem.Text = "Set As Primary Key"
        Me.RemovePrimaryKeyToolStripMenuItem.Text = "Remove Primary Key"
        Me.CreateCustomView.Text = "Create Custom View"
        Me.UpdateCustomView.Text = "Update Custom View"
        Me.RemoveCustomView.Text = "Remove Custom View"
        Me.CreateDatabaseViewToolStripMenuItem.Text = "Create Database View"
        Me.UpdateDatabaseView.Text = "Update Database View"
        Me.DropDatabaseView.Text = "Drop Database View"
        '
        'PageDesignContextMenu
        '
        Me.PageDesignContextMenu.Items.AddRange(New ToolStripItem() {Me.MenuCopyComponent, Me.MenuPasteComponent, Me.ToolStripSeparator13, Me.MenuDeleteComponent, Me.ToolStripSeparator20, Me.MenuMoveUpComponent, Me.MenuMoveDownComponent})
        Me.MenuCopyComponent.Text = "Copy"
        Me.MenuPasteComponent.Text = "Paste"
        Me.MenuDeleteComponent.Text = "Delete"
        Me.MenuMoveUpComponent.Text = "Move Up"
        Me.MenuMoveDownComponent.Text = "Move Down"
        '
        'Components
        '
        Me.TimerFlashMsg.Interval = 5000
        Me.BackgroundWorkerPublish.WorkerReportsProgress = True
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.Title = "Add Files To Project"
        '
        'PanelAllComponent: everything below the toolbars, shown once the database has tables
        '
        Me.PanelAllComponent.Controls.Add(Me.SplitContainer1)
        Me.PanelAllComponent.Dock = DockStyle.Fill
        Me.PanelAllComponent.Visible = False
        Me.SplitContainer1.Dock = DockStyle.Fill
        Me.SplitContainer1.Size = New Size(1280, 700)
        Me.SplitContainer1.SplitterDistance = 260
        Me.SplitContainer1.Panel1.Controls.Add(Me.DatabaseTreeView)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControlWholePage)
        Me.ToolStrip8.Items.AddRange(New ToolStripItem() {Me.ToolStripButton12, Me.ToolStripSeparator17, Me.BtnManageDB})
        Me.ToolStripButton12.Text = "Sync Database"
        Me.BtnManageDB.Text = "Manage Database"
        Me.Panel2.Controls.Add(Me.ConnectedDatabaseLabel)
        Me.Panel2.Dock = DockStyle.Top
        Me.Panel2.Size = New Size(260, 24)
        Me.ConnectedDatabaseLabel.Dock = DockStyle.Fill
        Me.ConnectedDatabaseLabel.TextAlign = ContentAlignment.MiddleLeft
        '
        'DatabaseTreeView: roots looked up by Name (FormHome.ProjectConnect.vb UpdateDatabaseTreeView)
        '
        Me.DatabaseTreeView.CheckBoxes = True
        Me.DatabaseTreeView.ContextMenuStrip = Me.DBTreeViewContextMenu
        Me.DatabaseTreeView.Dock = DockStyle.Fill
        Me.DatabaseTreeView.DrawMode = TreeViewDrawMode.OwnerDrawText
        Me.DatabaseTreeView.HideSelection = False
        Me.DatabaseTreeView.ImageList = Me.ImageList1
        Me.DatabaseTreeView.Nodes.AddRange(New TreeNode() {New TreeNode("Tables") With {.Name = "tables"}, New TreeNode("Views") With {.Name = "views"}, New TreeNode("Custom Views") With {.Name = "customviews"}})
        '
        'TabControlWholePage: 0 pages and fields, 1 page designer, 2 preview, 3 project files
        '
        Me.TabControlWholePage.Controls.Add(Me.TabPage1)
        Me.TabControlWholePage.Controls.Add(Me.TabPage2)
        Me.TabControlWholePage.Controls.Add(Me.TabPage3)
        Me.TabControlWholePage.Controls.Add(Me.TabPage6)
        Me.TabControlWholePage.Dock = DockStyle.Fill
        Me.TabPage1.Controls.Add(Me.SplitContainertableandfields)
        Me.TabPage1.Text = "Table Pages"
        Me.TabPage2.Controls.Add(Me.SplitContainer3)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.ToolStripDashboard)
        Me.TabPage2.Text = "Page Designer"
        Me.TabPage3.Controls.Add(Me.PreviewWebView)
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Text = "Preview"
        Me.TabPage6.Controls.Add(Me.SplitContainer7)
        Me.TabPage6.Controls.Add(Me.Panel9)
        Me.TabPage6.Controls.Add(Me.ToolStrip9)
        Me.TabPage6.Text = "Project Files"
        '
        'TabPage1: table overview (Panel1, shown for tables that generate no pages), pages and fields (Panel2)
        '
        Me.SplitContainertableandfields.Dock = DockStyle.Fill
        Me.SplitContainertableandfields.Orientation = Orientation.Horizontal
        Me.SplitContainertableandfields.Size = New Size(1000, 650)
        Me.SplitContainertableandfields.SplitterDistance = 220
        Me.SplitContainertableandfields.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainertableandfields.Panel2.Controls.Add(Me.SplitContainerPageControlAndActionPages)
        Me.SplitContainertableandfields.Panel1Collapsed = True
        Me.SplitContainer2.Dock = DockStyle.Fill
        Me.SplitContainer2.Size = New Size(1000, 220)
        Me.SplitContainer2.SplitterDistance = 650
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridViewTablesDetail)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ActTablePropertyGrid)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel5)
        Me.DataGridViewTablesDetail.AllowUserToAddRows = False
        Me.DataGridViewTablesDetail.AllowUserToDeleteRows = False
        Me.DataGridViewTablesDetail.Dock = DockStyle.Fill
        Me.DataGridViewTablesDetail.MultiSelect = False
        Me.DataGridViewTablesDetail.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.ActTablePropertyGrid.Dock = DockStyle.Fill
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Dock = DockStyle.Top
        Me.Panel5.Size = New Size(340, 24)
        Me.Label4.Dock = DockStyle.Fill
        Me.Label4.Text = "Table Properties"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        Me.SplitContainerPageControlAndActionPages.Dock = DockStyle.Fill
        Me.SplitContainerPageControlAndActionPages.Size = New Size(1000, 650)
        Me.SplitContainerPageControlAndActionPages.SplitterDistance = 380
        Me.SplitContainerPageControlAndActionPages.Panel1.Controls.Add(Me.SplitContainer5)
        Me.SplitContainerPageControlAndActionPages.Panel2.Controls.Add(Me.TabControlPageDesign)
        Me.SplitContainer5.Dock = DockStyle.Fill
        Me.SplitContainer5.Orientation = Orientation.Horizontal
        Me.SplitContainer5.Size = New Size(380, 650)
        Me.SplitContainer5.SplitterDistance = 280
        Me.SplitContainer5.Panel1.Controls.Add(Me.DataGridViewActionPages)
        Me.SplitContainer5.Panel1.Controls.Add(Me.ToolStrip7)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer5.Panel2.Controls.Add(Me.PropertyGridPageProperty)
        Me.SplitContainer5.Panel2.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.LabelCurrentDBtable)
        Me.Panel1.Controls.Add(Me.CheckBoxToggleActions)
        Me.Panel1.Dock = DockStyle.Top
        Me.Panel1.Size = New Size(380, 24)
        Me.LabelCurrentDBtable.Dock = DockStyle.Fill
        Me.LabelCurrentDBtable.Text = "Pages"
        Me.LabelCurrentDBtable.TextAlign = ContentAlignment.MiddleLeft
        Me.CheckBoxToggleActions.AutoSize = True
        Me.CheckBoxToggleActions.Dock = DockStyle.Right
        Me.CheckBoxToggleActions.Text = "Generate All"
        Me.ToolStrip7.Items.AddRange(New ToolStripItem() {Me.ButtonCreateActionPage, Me.ToolStripSeparator4, Me.ButtonDuplicateActionPage, Me.ToolStripSeparator15, Me.ButtonRemoveDataView, Me.ButtonCreateViewPage})
        Me.ButtonCreateActionPage.Text = "New Page"
        Me.ButtonDuplicateActionPage.Text = "Duplicate Page"
        Me.ButtonRemoveDataView.Text = "Remove Page"
        Me.ButtonCreateViewPage.Text = "Data View Pages"
        Me.DataGridViewActionPages.AllowUserToAddRows = False
        Me.DataGridViewActionPages.AllowUserToDeleteRows = False
        Me.DataGridViewActionPages.Dock = DockStyle.Fill
        Me.DataGridViewActionPages.MultiSelect = False
        Me.DataGridViewActionPages.RowHeadersVisible = False
        Me.DataGridViewActionPages.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Panel6.Controls.Add(Me.LabelCurrentPageProperties)
        Me.Panel6.Dock = DockStyle.Top
        Me.Panel6.Size = New Size(380, 24)
        Me.LabelCurrentPageProperties.Dock = DockStyle.Fill
        Me.LabelCurrentPageProperties.Text = "Page Properties"
        Me.LabelCurrentPageProperties.TextAlign = ContentAlignment.MiddleLeft
        Me.PropertyGridPageProperty.Dock = DockStyle.Fill
        '
        'TabControlPageDesign: 0 page fields, 1 code of a custom page
        '
        Me.TabControlPageDesign.Controls.Add(Me.TabPage4)
        Me.TabControlPageDesign.Controls.Add(Me.TabPage5)
        Me.TabControlPageDesign.Dock = DockStyle.Fill
        Me.TabPage4.Controls.Add(Me.SplitContainerPageFieldAndControlProperties)
        Me.TabPage4.Text = "Page Fields"
        Me.TabPage5.Controls.Add(Me.PageViewEditorBrowser)
        Me.TabPage5.Controls.Add(Me.ToolStrip5)
        Me.TabPage5.Text = "Page Code"
        Me.SplitContainerPageFieldAndControlProperties.Dock = DockStyle.Fill
        Me.SplitContainerPageFieldAndControlProperties.Size = New Size(600, 620)
        Me.SplitContainerPageFieldAndControlProperties.SplitterDistance = 300
        Me.SplitContainerPageFieldAndControlProperties.Panel1.Controls.Add(Me.ActiveActionFieldsDataGridView)
        Me.SplitContainerPageFieldAndControlProperties.Panel1.Controls.Add(Me.ToolStrip3)
        Me.SplitContainerPageFieldAndControlProperties.Panel1.Controls.Add(Me.Panel4)
        Me.SplitContainerPageFieldAndControlProperties.Panel2.Controls.Add(Me.TabControlPageControlProperties)
        Me.SplitContainerPageFieldAndControlProperties.Panel2.Controls.Add(Me.ToolStrip6)
        Me.SplitContainerPageFieldAndControlProperties.Panel2.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.LabelCurrentPageFields)
        Me.Panel4.Controls.Add(Me.CheckBoxToggleActionFields)
        Me.Panel4.Dock = DockStyle.Top
        Me.Panel4.Size = New Size(300, 24)
        Me.LabelCurrentPageFields.Dock = DockStyle.Fill
        Me.LabelCurrentPageFields.Text = "Page Fields"
        Me.LabelCurrentPageFields.TextAlign = ContentAlignment.MiddleLeft
        Me.CheckBoxToggleActionFields.AutoSize = True
        Me.CheckBoxToggleActionFields.Dock = DockStyle.Right
        Me.CheckBoxToggleActionFields.Text = "Select All"
        Me.ToolStrip3.Items.AddRange(New ToolStripItem() {Me.ToolStripButtonMoveActionFieldUp, Me.ToolStripButtonMoveActionFieldDown, Me.ToolStripSeparator10, Me.ButtonAddActionField, Me.ButtonEditActionField, Me.ButtonDeleteActionField})
        Me.ToolStripButtonMoveActionFieldUp.Text = "Up"
        Me.ToolStripButtonMoveActionFieldDown.Text = "Down"
        Me.ButtonAddActionField.Text = "Add Field"
        Me.ButtonEditActionField.Text = "Edit Field"
        Me.ButtonDeleteActionField.Text = "Delete Field"
        Me.ActiveActionFieldsDataGridView.AllowUserToAddRows = False
        Me.ActiveActionFieldsDataGridView.AllowUserToDeleteRows = False
        Me.ActiveActionFieldsDataGridView.Dock = DockStyle.Fill
        Me.ActiveActionFieldsDataGridView.MultiSelect = False
        Me.ActiveActionFieldsDataGridView.RowHeadersVisible = False
        Me.ActiveActionFieldsDataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Panel13.Controls.Add(Me.LabelCurrentFieldProperties)
        Me.Panel13.Dock = DockStyle.Top
        Me.Panel13.Size = New Size(300, 24)
        Me.LabelCurrentFieldProperties.Dock = DockStyle.Fill
        Me.LabelCurrentFieldProperties.Text = "Field Properties"
        Me.LabelCurrentFieldProperties.TextAlign = ContentAlignment.MiddleLeft
        Me.ToolStrip6.Items.AddRange(New ToolStripItem() {Me.ToolStripButton17})
        Me.ToolStripButton17.Text = "Master Detail"
        '
        'TabControlPageControlProperties: pages selected by Name (FormHome.FieldProperties.vb SetActActionFieldsDataSource)
        '
        Me.TabControlPageControlProperties.Controls.Add(Me.TabPageFormTag)
        Me.TabControlPageControlProperties.Controls.Add(Me.TabPageListTag)
        Me.TabControlPageControlProperties.Controls.Add(Me.TabPageViewTag)
        Me.TabControlPageControlProperties.Dock = DockStyle.Fill
        Me.TabPageFormTag.Controls.Add(Me.PropertyGridFormTextbox)
        Me.TabPageFormTag.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPageFormTag.Name = "TabPageFormTag"
        Me.TabPageFormTag.Text = "Form Field"
        Me.TabPageListTag.Controls.Add(Me.PropertyGridListTagProperty)
        Me.TabPageListTag.Name = "TabPageListTag"
        Me.TabPageListTag.Text = "List Field"
        Me.TabPageViewTag.Controls.Add(Me.PropertyGridViewTagProperty)
        Me.TabPageViewTag.Name = "TabPageViewTag"
        Me.TabPageViewTag.Text = "View Field"
        Me.PropertyGridFormTextbox.Dock = DockStyle.Fill
        Me.PropertyGridListTagProperty.Dock = DockStyle.Fill
        Me.PropertyGridViewTagProperty.Dock = DockStyle.Fill
        Me.FlowLayoutPanel1.Controls.AddRange(New Control() {Me.Label8, Me.RadioButtonTextboxField, Me.RadioButtonSelectField, Me.RadioButtonRadioField, Me.RadioButtonCheckboxField, Me.RadioButtonTextareaField, Me.RadioButtonFileField, Me.RadioButtonNoneField})
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Dock = DockStyle.Top
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Form Control:"
        ' The caption of a radio button is stored as the field's FormTag (FormHome.PageProperties.vb).
        Me.RadioButtonTextboxField.AutoSize = True
        Me.RadioButtonTextboxField.Text = "Textbox"
        Me.RadioButtonSelectField.AutoSize = True
        Me.RadioButtonSelectField.Text = "Select"
        Me.RadioButtonRadioField.AutoSize = True
        Me.RadioButtonRadioField.Text = "Radio"
        Me.RadioButtonCheckboxField.AutoSize = True
        Me.RadioButtonCheckboxField.Text = "Checkbox"
        Me.RadioButtonTextareaField.AutoSize = True
        Me.RadioButtonTextareaField.Text = "Textarea"
        Me.RadioButtonFileField.AutoSize = True
        Me.RadioButtonFileField.Text = "File"
        Me.RadioButtonNoneField.AutoSize = True
        Me.RadioButtonNoneField.Text = "None"
        Me.ToolStrip5.Items.AddRange(New ToolStripItem() {Me.ResetViewButton1, Me.ToolStripSeparator5, Me.ToolStripButton19})
        Me.ResetViewButton1.Enabled = False
        Me.ResetViewButton1.Text = "Reset View Code"
        Me.ToolStripButton19.Text = "Open In Code Editor"
        Me.PageViewEditorBrowser.Dock = DockStyle.Fill
        '
        'TabPage2: page designer
        '
        Me.ToolStripDashboard.Items.AddRange(New ToolStripItem() {Me.LabelDashboardStatus, Me.ToolStripSeparator12, Me.BtnAddDashboard, Me.BtnRemoveDashboard})
        Me.BtnAddDashboard.Text = "Add Page"
        Me.BtnRemoveDashboard.Text = "Remove Page"
        Me.Panel7.Controls.Add(Me.PageCombobox)
        Me.Panel7.Controls.Add(Me.Label16)
        Me.Panel7.Dock = DockStyle.Top
        Me.Panel7.Size = New Size(1000, 24)
        Me.PageCombobox.Dock = DockStyle.Fill
        Me.PageCombobox.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Label16.Dock = DockStyle.Left
        Me.Label16.Text = "Design Page:"
        Me.Label16.TextAlign = ContentAlignment.MiddleLeft
        Me.SplitContainer3.Dock = DockStyle.Fill
        Me.SplitContainer3.Size = New Size(1000, 600)
        Me.SplitContainer3.SplitterDistance = 220
        Me.SplitContainer3.Panel1.Controls.Add(Me.TreeViewComponents)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel17)
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.Panel17.Controls.Add(Me.Label18)
        Me.Panel17.Dock = DockStyle.Top
        Me.Panel17.Size = New Size(220, 24)
        Me.Label18.Dock = DockStyle.Fill
        Me.Label18.Text = "Components"
        Me.Label18.TextAlign = ContentAlignment.MiddleLeft
        ' Palette: the root Name is the category, the Tag of a child the component (FormHome.PageTreeSelection.vb CreateNewDashboardComponentNode).
        Me.TreeViewComponents.Dock = DockStyle.Fill
        Me.TreeViewComponents.HideSelection = False
        Me.TreeViewComponents.ImageList = Me.ImageList2
        Me.TreeViewComponents.Nodes.AddRange(New TreeNode() {
            New TreeNode("Layout", {New TreeNode("Row") With {.Tag = "Row"}, New TreeNode("Column") With {.Tag = "Column"}}) With {.Name = "layout"},
            New TreeNode("Record Counts") With {.Name = "recordcounts"},
            New TreeNode("Pages") With {.Name = "pages"},
            New TreeNode("Charts") With {.Name = "charts"},
            New TreeNode("Menu", {New TreeNode("Menu") With {.Tag = "Menu"}, New TreeNode("Dynamic Menu") With {.Name = "dynamicmenu", .Tag = "DynamicMenu"}}) With {.Name = "menu"},
            New TreeNode("Custom View", {New TreeNode("Tab Page") With {.Tag = "TabPage"}, New TreeNode("Accordion") With {.Tag = "Accordion"}, New TreeNode("Form Wizard") With {.Tag = "FormWizard"}, New TreeNode("Modal") With {.Tag = "Modal"}, New TreeNode("Custom Html") With {.Tag = "CustomView"}, New TreeNode("Header") With {.Tag = "Header"}}) With {.Name = "customview"},
            New TreeNode("Page Components", {New TreeNode("Search Field") With {.Tag = "SearchField"}, New TreeNode("Select Field") With {.Tag = "SelectField"}, New TreeNode("Multi Choice Field") With {.Tag = "MultiChoiceField"}, New TreeNode("Single Choice Field") With {.Tag = "SingleChoiceField"}, New TreeNode("Drop Down Menu") With {.Tag = "DropDownMenuField"}, New TreeNode("Nav Menu") With {.Tag = "NavMenuField"}, New TreeNode("Range Field") With {.Tag = "RangeField"}, New TreeNode("Date Field") With {.Tag = "DateField"}, New TreeNode("Button") With {.Tag = "Button"}}) With {.Name = "pagecomponent"}})
        Me.SplitContainer4.Dock = DockStyle.Fill
        Me.SplitContainer4.Size = New Size(776, 600)
        Me.SplitContainer4.SplitterDistance = 400
        Me.SplitContainer4.Panel1.Controls.Add(Me.TreeViewPageComponents)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel8)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ToolStrip4)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel12)
        Me.SplitContainer4.Panel2.Controls.Add(Me.PageComponentPropertyGrid)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Panel18)
        Me.Panel12.Controls.Add(Me.LabelCurrentPageComponent)
        Me.Panel12.Dock = DockStyle.Top
        Me.Panel12.Size = New Size(400, 24)
        Me.LabelCurrentPageComponent.Dock = DockStyle.Fill
        Me.LabelCurrentPageComponent.Text = "Page Components"
        Me.LabelCurrentPageComponent.TextAlign = ContentAlignment.MiddleLeft
        Me.ToolStrip4.Items.AddRange(New ToolStripItem() {Me.ButtonDeletePageComponent, Me.ToolStripSeparator11, Me.ToolStripButton18})
        Me.ButtonDeletePageComponent.Text = "Delete Component"
        Me.ToolStripButton18.Text = "Refresh"
        Me.TreeViewPageComponents.AllowDrop = True
        Me.TreeViewPageComponents.ContextMenuStrip = Me.PageDesignContextMenu
        Me.TreeViewPageComponents.Dock = DockStyle.Fill
        Me.TreeViewPageComponents.HideSelection = False
        Me.TreeViewPageComponents.ImageList = Me.ImageList2
        Me.Panel8.Controls.Add(Me.ButtonNewColumnComponent)
        Me.Panel8.Controls.Add(Me.ButtonNewSectionComponent)
        Me.Panel8.Dock = DockStyle.Bottom
        Me.Panel8.Size = New Size(400, 30)
        Me.ButtonNewSectionComponent.Dock = DockStyle.Left
        Me.ButtonNewSectionComponent.Size = New Size(100, 30)
        Me.ButtonNewSectionComponent.Text = "New Row"
        Me.ButtonNewColumnComponent.Dock = DockStyle.Left
        Me.ButtonNewColumnComponent.Size = New Size(100, 30)
        Me.ButtonNewColumnComponent.Text = "New Column"
        Me.Panel18.Controls.Add(Me.Label1)
        Me.Panel18.Dock = DockStyle.Top
        Me.Panel18.Size = New Size(372, 24)
        Me.Label1.Dock = DockStyle.Fill
        Me.Label1.Text = "Component Properties"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        Me.PageComponentPropertyGrid.Dock = DockStyle.Fill
        '
        'TabPage3: preview
        '
        Me.Panel3.Controls.Add(Me.TextBoxPreviewUrl)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.BtnWebForward)
        Me.Panel3.Controls.Add(Me.BtnPrevBack)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Dock = DockStyle.Top
        Me.Panel3.Size = New Size(1000, 26)
        Me.BtnPrevBack.Dock = DockStyle.Left
        Me.BtnPrevBack.Size = New Size(40, 26)
        Me.BtnPrevBack.Text = "<"
        Me.BtnWebForward.Dock = DockStyle.Left
        Me.BtnWebForward.Size = New Size(40, 26)
        Me.BtnWebForward.Text = ">"
        Me.Label2.Dock = DockStyle.Left
        Me.Label2.Size = New Size(40, 26)
        Me.Label2.Text = "URL:"
        Me.Label2.TextAlign = ContentAlignment.MiddleRight
        Me.TextBoxPreviewUrl.Dock = DockStyle.Fill
        Me.Button6.Dock = DockStyle.Right
        Me.Button6.Size = New Size(60, 26)
        Me.Button6.Text = "Go"
        Me.Button7.Dock = DockStyle.Right
        Me.Button7.Size = New Size(100, 26)
        Me.Button7.Text = "Publish && Reload"
        Me.PreviewWebView.Dock = DockStyle.Fill
        '
        'TabPage6: project files
        '
        Me.ToolStrip9.Items.AddRange(New ToolStripItem() {Me.ToolStripButton25, Me.ToolStripButton24, Me.ToolStripSeparator19, Me.ToolStripButton22, Me.ToolStripButton15})
        Me.ToolStripButton25.Text = "Edit File"
        Me.ToolStripButton24.Text = "Open With Default Program"
        Me.ToolStripButton22.Text = "Add Files"
        Me.ToolStripButton15.Visible = False
        Me.Panel9.Controls.Add(Me.LabelProjectCurrentPath)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.Button1)
        Me.Panel9.Dock = DockStyle.Top
        Me.Panel9.Size = New Size(1000, 26)
        Me.Button1.Dock = DockStyle.Left
        Me.Button1.Size = New Size(60, 26)
        Me.Button1.Text = "Up"
        Me.Label6.Dock = DockStyle.Left
        Me.Label6.Size = New Size(40, 26)
        Me.Label6.Text = "Path:"
        Me.Label6.TextAlign = ContentAlignment.MiddleRight
        Me.LabelProjectCurrentPath.Dock = DockStyle.Fill
        Me.LabelProjectCurrentPath.ReadOnly = True
        Me.SplitContainer7.Dock = DockStyle.Fill
        Me.SplitContainer7.Size = New Size(1000, 600)
        Me.SplitContainer7.SplitterDistance = 300
        Me.SplitContainer7.Panel1.Controls.Add(Me.TreeViewProjectDirectory)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ListViewDirectoryExplorer)
        Me.TreeViewProjectDirectory.Dock = DockStyle.Fill
        Me.TreeViewProjectDirectory.ImageList = Me.ImageList3
        Me.ListViewDirectoryExplorer.Dock = DockStyle.Fill
        Me.ListViewDirectoryExplorer.MultiSelect = False
        Me.ListViewDirectoryExplorer.SmallImageList = Me.ImageList3
        Me.ListViewDirectoryExplorer.View = View.List
        '
        'FormHome
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1280, 800)
        Me.Controls.Add(Me.PanelAllComponent)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormHome"
        Me.Text = "EvvaNex"
        Me.WindowState = FormWindowState.Maximized
        Me.TabPage6.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.SplitContainerPageControlAndActionPages.Panel1.ResumeLayout(False)
        Me.SplitContainertableandfields.Panel2.ResumeLayout(False)
        Me.SplitContainertableandfields.Panel1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelAllComponent.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents RadioButtonTextboxField As RadioButton
    Friend WithEvents RadioButtonSelectField As RadioButton
    Friend WithEvents RadioButtonRadioField As RadioButton
    Friend WithEvents RadioButtonCheckboxField As RadioButton
    Friend WithEvents RadioButtonTextareaField As RadioButton
    Friend WithEvents RadioButtonFileField As RadioButton
    Friend WithEvents SplitContainerPageFieldAndControlProperties As SplitContainer
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripButtonMoveActionFieldUp As ToolStripButton
    Friend WithEvents ToolStripButtonMoveActionFieldDown As ToolStripButton
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents SplitContainerPageControlAndActionPages As SplitContainer
    Friend WithEvents LabelCurrentDBtable As Label
    Friend WithEvents DataGridViewActionPages As DataGridView
    Friend WithEvents UpdateDatabaseView As ToolStripMenuItem
    Friend WithEvents Panel13 As Panel
    Friend WithEvents LabelCurrentFieldProperties As Label
    Friend WithEvents SplitContainertableandfields As SplitContainer
    Friend WithEvents DataGridViewTablesDetail As DataGridView
    Friend WithEvents Panel4 As Panel
    Friend WithEvents LabelCurrentPageFields As Label
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents ActTablePropertyGrid As PropertyGrid
    Friend WithEvents BackgroundWorkerPublish As System.ComponentModel.BackgroundWorker
    Friend WithEvents PreviewWebView As WebBrowser
    Friend WithEvents NewProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveProjectAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ExitApllicationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SystemTutorialToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents FaceBookToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GitHubToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TwitterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents DonateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SplitContainer5 As SplitContainer
    Friend WithEvents PropertyGridPageProperty As PropertyGrid
End Class
