<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAuditTrailLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAuditTrailLog))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBoxEnableAuditLog = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControlLogContentSetup = New System.Windows.Forms.TabControl()
        Me.TabPageLogToTable = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.SelectedFieldsGridView = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonDropTableField = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddTableField = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.PanelFileName = New System.Windows.Forms.Panel()
        Me.TxtFilePath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelTableName = New System.Windows.Forms.Panel()
        Me.ComboBoxLogDbTableName = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPageLogToFile = New System.Windows.Forms.TabPage()
        Me.TabPageLogToEmail = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TxtMailBody = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TxtMailTitle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMailReceiver = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BtnStartMailConfig = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.CheckBoxLogUserLogins = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLogFailedRequest = New System.Windows.Forms.CheckBox()
        Me.ComboBoxLogLocation = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DataGridViewActionPages = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxAllList = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllDelete = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllAdd = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllEdit = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxAllView = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PanelEnableAuditTrail = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControlLogContentSetup.SuspendLayout()
        Me.TabPageLogToTable.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.SelectedFieldsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelFileName.SuspendLayout()
        Me.PanelTableName.SuspendLayout()
        Me.TabPageLogToEmail.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.TxtMailBody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.DataGridViewActionPages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.PanelEnableAuditTrail.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.CheckBoxEnableAuditLog)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(1497, 69)
        Me.Panel1.TabIndex = 3
        '
        'CheckBoxEnableAuditLog
        '
        Me.CheckBoxEnableAuditLog.AutoSize = True
        Me.CheckBoxEnableAuditLog.BackColor = System.Drawing.Color.LightGreen
        Me.CheckBoxEnableAuditLog.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBoxEnableAuditLog.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxEnableAuditLog.Location = New System.Drawing.Point(1313, 10)
        Me.CheckBoxEnableAuditLog.Name = "CheckBoxEnableAuditLog"
        Me.CheckBoxEnableAuditLog.Padding = New System.Windows.Forms.Padding(10)
        Me.CheckBoxEnableAuditLog.Size = New System.Drawing.Size(174, 49)
        Me.CheckBoxEnableAuditLog.TabIndex = 1
        Me.CheckBoxEnableAuditLog.Text = "Enable Audit Trail"
        Me.CheckBoxEnableAuditLog.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Noto Sans", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(349, 49)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Configure Application Audit Trail Log"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 607)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(1497, 61)
        Me.Panel2.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(1396, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 51)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControlLogContentSetup
        '
        Me.TabControlLogContentSetup.Controls.Add(Me.TabPageLogToTable)
        Me.TabControlLogContentSetup.Controls.Add(Me.TabPageLogToFile)
        Me.TabControlLogContentSetup.Controls.Add(Me.TabPageLogToEmail)
        Me.TabControlLogContentSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlLogContentSetup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControlLogContentSetup.ItemSize = New System.Drawing.Size(0, 1)
        Me.TabControlLogContentSetup.Location = New System.Drawing.Point(0, 51)
        Me.TabControlLogContentSetup.Name = "TabControlLogContentSetup"
        Me.TabControlLogContentSetup.SelectedIndex = 0
        Me.TabControlLogContentSetup.Size = New System.Drawing.Size(773, 487)
        Me.TabControlLogContentSetup.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlLogContentSetup.TabIndex = 14
        '
        'TabPageLogToTable
        '
        Me.TabPageLogToTable.Controls.Add(Me.Panel6)
        Me.TabPageLogToTable.Controls.Add(Me.PanelTableName)
        Me.TabPageLogToTable.Location = New System.Drawing.Point(4, 5)
        Me.TabPageLogToTable.Name = "TabPageLogToTable"
        Me.TabPageLogToTable.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogToTable.Size = New System.Drawing.Size(765, 478)
        Me.TabPageLogToTable.TabIndex = 0
        Me.TabPageLogToTable.Text = "Log to Table"
        Me.TabPageLogToTable.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.SelectedFieldsGridView)
        Me.Panel6.Controls.Add(Me.ToolStrip1)
        Me.Panel6.Controls.Add(Me.PanelFileName)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 74)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(759, 401)
        Me.Panel6.TabIndex = 2
        '
        'SelectedFieldsGridView
        '
        Me.SelectedFieldsGridView.AllowUserToResizeRows = False
        Me.SelectedFieldsGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SelectedFieldsGridView.BackgroundColor = System.Drawing.Color.White
        Me.SelectedFieldsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SelectedFieldsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SelectedFieldsGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectedFieldsGridView.GridColor = System.Drawing.Color.WhiteSmoke
        Me.SelectedFieldsGridView.Location = New System.Drawing.Point(0, 98)
        Me.SelectedFieldsGridView.MultiSelect = False
        Me.SelectedFieldsGridView.Name = "SelectedFieldsGridView"
        Me.SelectedFieldsGridView.RowHeadersVisible = False
        Me.SelectedFieldsGridView.RowHeadersWidth = 51
        Me.SelectedFieldsGridView.RowTemplate.Height = 24
        Me.SelectedFieldsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SelectedFieldsGridView.Size = New System.Drawing.Size(759, 303)
        Me.SelectedFieldsGridView.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonDropTableField, Me.ToolStripSeparator1, Me.ToolStripButtonAddTableField, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 67)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(759, 31)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonDropTableField
        '
        Me.ToolStripButtonDropTableField.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonDropTableField.Image = My.Resources.Resources.delete_sign_24
        Me.ToolStripButtonDropTableField.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonDropTableField.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDropTableField.Name = "ToolStripButtonDropTableField"
        Me.ToolStripButtonDropTableField.Size = New System.Drawing.Size(107, 28)
        Me.ToolStripButtonDropTableField.Text = "Drop Field"
        Me.ToolStripButtonDropTableField.ToolTipText = "Drop Field"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButtonAddTableField
        '
        Me.ToolStripButtonAddTableField.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonAddTableField.Image = My.Resources.Resources.add_property_24
        Me.ToolStripButtonAddTableField.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonAddTableField.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddTableField.Name = "ToolStripButtonAddTableField"
        Me.ToolStripButtonAddTableField.Size = New System.Drawing.Size(135, 28)
        Me.ToolStripButtonAddTableField.Text = "Add New Field"
        Me.ToolStripButtonAddTableField.ToolTipText = "Add New Field"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 28)
        Me.ToolStripLabel1.Text = "Audit Fields"
        '
        'PanelFileName
        '
        Me.PanelFileName.Controls.Add(Me.TxtFilePath)
        Me.PanelFileName.Controls.Add(Me.Label3)
        Me.PanelFileName.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelFileName.Location = New System.Drawing.Point(0, 0)
        Me.PanelFileName.Name = "PanelFileName"
        Me.PanelFileName.Padding = New System.Windows.Forms.Padding(20)
        Me.PanelFileName.Size = New System.Drawing.Size(759, 67)
        Me.PanelFileName.TabIndex = 26
        Me.PanelFileName.Visible = False
        '
        'TxtFilePath
        '
        Me.TxtFilePath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtFilePath.Location = New System.Drawing.Point(96, 20)
        Me.TxtFilePath.Name = "TxtFilePath"
        Me.TxtFilePath.Size = New System.Drawing.Size(643, 27)
        Me.TxtFilePath.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "File Name"
        '
        'PanelTableName
        '
        Me.PanelTableName.Controls.Add(Me.ComboBoxLogDbTableName)
        Me.PanelTableName.Controls.Add(Me.Label9)
        Me.PanelTableName.Controls.Add(Me.Label8)
        Me.PanelTableName.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTableName.Location = New System.Drawing.Point(3, 3)
        Me.PanelTableName.Name = "PanelTableName"
        Me.PanelTableName.Size = New System.Drawing.Size(759, 71)
        Me.PanelTableName.TabIndex = 1
        '
        'ComboBoxLogDbTableName
        '
        Me.ComboBoxLogDbTableName.FormattingEnabled = True
        Me.ComboBoxLogDbTableName.Location = New System.Drawing.Point(152, 15)
        Me.ComboBoxLogDbTableName.Name = "ComboBoxLogDbTableName"
        Me.ComboBoxLogDbTableName.Size = New System.Drawing.Size(350, 28)
        Me.ComboBoxLogDbTableName.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label9.Location = New System.Drawing.Point(149, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(255, 15)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "New table will be created if it does not exist."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 20)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Table Name"
        '
        'TabPageLogToFile
        '
        Me.TabPageLogToFile.Location = New System.Drawing.Point(4, 5)
        Me.TabPageLogToFile.Name = "TabPageLogToFile"
        Me.TabPageLogToFile.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogToFile.Size = New System.Drawing.Size(765, 478)
        Me.TabPageLogToFile.TabIndex = 1
        Me.TabPageLogToFile.Text = "Log to File"
        Me.TabPageLogToFile.UseVisualStyleBackColor = True
        '
        'TabPageLogToEmail
        '
        Me.TabPageLogToEmail.Controls.Add(Me.Panel8)
        Me.TabPageLogToEmail.Controls.Add(Me.Panel7)
        Me.TabPageLogToEmail.Controls.Add(Me.Panel9)
        Me.TabPageLogToEmail.Controls.Add(Me.Panel10)
        Me.TabPageLogToEmail.Location = New System.Drawing.Point(4, 5)
        Me.TabPageLogToEmail.Name = "TabPageLogToEmail"
        Me.TabPageLogToEmail.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogToEmail.Size = New System.Drawing.Size(765, 478)
        Me.TabPageLogToEmail.TabIndex = 2
        Me.TabPageLogToEmail.Text = "Log to Email"
        Me.TabPageLogToEmail.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.TxtMailBody)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 63)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel8.Size = New System.Drawing.Size(759, 249)
        Me.Panel8.TabIndex = 29
        '
        'TxtMailBody
        '
        Me.TxtMailBody.AllowSeveralTextStyleDrawing = True
        Me.TxtMailBody.AutoCompleteBrackets = True
        Me.TxtMailBody.AutoCompleteBracketsList = New Char() {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.TxtMailBody.AutoIndentCharsPatterns = ""
        Me.TxtMailBody.AutoScrollMinSize = New System.Drawing.Size(0, 39)
        Me.TxtMailBody.BackBrush = Nothing
        Me.TxtMailBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMailBody.CharHeight = 19
        Me.TxtMailBody.CharWidth = 9
        Me.TxtMailBody.CommentPrefix = "--"
        Me.TxtMailBody.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMailBody.DescriptionFile = ""
        Me.TxtMailBody.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.TxtMailBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMailBody.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.TxtMailBody.IsReplaceMode = False
        Me.TxtMailBody.Language = FastColoredTextBoxNS.Language.SQL
        Me.TxtMailBody.LeftBracket = Global.Microsoft.VisualBasic.ChrW(40)
        Me.TxtMailBody.Location = New System.Drawing.Point(96, 20)
        Me.TxtMailBody.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtMailBody.Name = "TxtMailBody"
        Me.TxtMailBody.Paddings = New System.Windows.Forms.Padding(10)
        Me.TxtMailBody.RightBracket = Global.Microsoft.VisualBasic.ChrW(41)
        Me.TxtMailBody.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtMailBody.ServiceColors = CType(resources.GetObject("TxtMailBody.ServiceColors"), FastColoredTextBoxNS.ServiceColors)
        Me.TxtMailBody.ShowFoldingLines = True
        Me.TxtMailBody.Size = New System.Drawing.Size(643, 209)
        Me.TxtMailBody.TabIndex = 26
        Me.TxtMailBody.TextAreaBorderColor = System.Drawing.Color.Gainsboro
        Me.TxtMailBody.WordWrap = True
        Me.TxtMailBody.Zoom = 100
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 20)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Mail Body"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.TxtMailTitle)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel7.Size = New System.Drawing.Size(759, 60)
        Me.Panel7.TabIndex = 28
        '
        'TxtMailTitle
        '
        Me.TxtMailTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMailTitle.Location = New System.Drawing.Point(91, 20)
        Me.TxtMailTitle.Name = "TxtMailTitle"
        Me.TxtMailTitle.Size = New System.Drawing.Size(648, 27)
        Me.TxtMailTitle.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Mail Title"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.TxtMailReceiver)
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(3, 312)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel9.Size = New System.Drawing.Size(759, 77)
        Me.Panel9.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Location = New System.Drawing.Point(144, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Can be separated by comma"
        '
        'TxtMailReceiver
        '
        Me.TxtMailReceiver.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMailReceiver.Location = New System.Drawing.Point(126, 20)
        Me.TxtMailReceiver.Name = "TxtMailReceiver"
        Me.TxtMailReceiver.Size = New System.Drawing.Size(613, 27)
        Me.TxtMailReceiver.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Receiver Email"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label14)
        Me.Panel10.Controls.Add(Me.BtnStartMailConfig)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(3, 389)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel10.Size = New System.Drawing.Size(759, 86)
        Me.Panel10.TabIndex = 31
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label14.Location = New System.Drawing.Point(20, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(372, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Please make sure you have setup mail configuration"
        '
        'BtnStartMailConfig
        '
        Me.BtnStartMailConfig.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnStartMailConfig.Location = New System.Drawing.Point(525, 20)
        Me.BtnStartMailConfig.Name = "BtnStartMailConfig"
        Me.BtnStartMailConfig.Size = New System.Drawing.Size(214, 46)
        Me.BtnStartMailConfig.TabIndex = 9
        Me.BtnStartMailConfig.Text = "Setup Mail Configuration"
        Me.BtnStartMailConfig.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 69)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControlLogContentSetup)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel12)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridViewActionPages)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel11)
        Me.SplitContainer1.Size = New System.Drawing.Size(1497, 538)
        Me.SplitContainer1.SplitterDistance = 773
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 8
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Control
        Me.Panel12.Controls.Add(Me.CheckBoxLogUserLogins)
        Me.Panel12.Controls.Add(Me.CheckBoxLogFailedRequest)
        Me.Panel12.Controls.Add(Me.ComboBoxLogLocation)
        Me.Panel12.Controls.Add(Me.Label12)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel12.Size = New System.Drawing.Size(773, 51)
        Me.Panel12.TabIndex = 15
        '
        'CheckBoxLogUserLogins
        '
        Me.CheckBoxLogUserLogins.AutoSize = True
        Me.CheckBoxLogUserLogins.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBoxLogUserLogins.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxLogUserLogins.Location = New System.Drawing.Point(460, 10)
        Me.CheckBoxLogUserLogins.Name = "CheckBoxLogUserLogins"
        Me.CheckBoxLogUserLogins.Size = New System.Drawing.Size(150, 31)
        Me.CheckBoxLogUserLogins.TabIndex = 6
        Me.CheckBoxLogUserLogins.Text = "Log Login Actions"
        Me.CheckBoxLogUserLogins.UseVisualStyleBackColor = True
        '
        'CheckBoxLogFailedRequest
        '
        Me.CheckBoxLogFailedRequest.AutoSize = True
        Me.CheckBoxLogFailedRequest.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBoxLogFailedRequest.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxLogFailedRequest.Location = New System.Drawing.Point(610, 10)
        Me.CheckBoxLogFailedRequest.Name = "CheckBoxLogFailedRequest"
        Me.CheckBoxLogFailedRequest.Size = New System.Drawing.Size(153, 31)
        Me.CheckBoxLogFailedRequest.TabIndex = 5
        Me.CheckBoxLogFailedRequest.Text = "Log Failed Actions"
        Me.CheckBoxLogFailedRequest.UseVisualStyleBackColor = True
        '
        'ComboBoxLogLocation
        '
        Me.ComboBoxLogLocation.Dock = System.Windows.Forms.DockStyle.Left
        Me.ComboBoxLogLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLogLocation.FormattingEnabled = True
        Me.ComboBoxLogLocation.Items.AddRange(New Object() {"Table", "File", "Email"})
        Me.ComboBoxLogLocation.Location = New System.Drawing.Point(145, 10)
        Me.ComboBoxLogLocation.Name = "ComboBoxLogLocation"
        Me.ComboBoxLogLocation.Size = New System.Drawing.Size(177, 28)
        Me.ComboBoxLogLocation.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(10, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(135, 31)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Log Locations"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewActionPages
        '
        Me.DataGridViewActionPages.AllowUserToResizeColumns = False
        Me.DataGridViewActionPages.AllowUserToResizeRows = False
        Me.DataGridViewActionPages.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewActionPages.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewActionPages.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewActionPages.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewActionPages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewActionPages.ColumnHeadersVisible = False
        Me.DataGridViewActionPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewActionPages.GridColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewActionPages.Location = New System.Drawing.Point(0, 82)
        Me.DataGridViewActionPages.MultiSelect = False
        Me.DataGridViewActionPages.Name = "DataGridViewActionPages"
        Me.DataGridViewActionPages.RowHeadersVisible = False
        Me.DataGridViewActionPages.RowHeadersWidth = 51
        Me.DataGridViewActionPages.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewActionPages.RowTemplate.Height = 30
        Me.DataGridViewActionPages.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewActionPages.Size = New System.Drawing.Size(718, 456)
        Me.DataGridViewActionPages.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 51)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(718, 31)
        Me.Panel3.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllList, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllDelete, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllAdd, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllEdit, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllView, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(718, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CheckBoxAllList
        '
        Me.CheckBoxAllList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxAllList.AutoSize = True
        Me.CheckBoxAllList.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxAllList.Checked = True
        Me.CheckBoxAllList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllList.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxAllList.Location = New System.Drawing.Point(123, 4)
        Me.CheckBoxAllList.Name = "CheckBoxAllList"
        Me.CheckBoxAllList.Size = New System.Drawing.Size(112, 23)
        Me.CheckBoxAllList.TabIndex = 5
        Me.CheckBoxAllList.Text = "List"
        Me.CheckBoxAllList.UseVisualStyleBackColor = True
        '
        'CheckBoxAllDelete
        '
        Me.CheckBoxAllDelete.AutoSize = True
        Me.CheckBoxAllDelete.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxAllDelete.Checked = True
        Me.CheckBoxAllDelete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxAllDelete.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxAllDelete.Location = New System.Drawing.Point(599, 4)
        Me.CheckBoxAllDelete.Name = "CheckBoxAllDelete"
        Me.CheckBoxAllDelete.Size = New System.Drawing.Size(115, 23)
        Me.CheckBoxAllDelete.TabIndex = 4
        Me.CheckBoxAllDelete.Text = "Delete"
        Me.CheckBoxAllDelete.UseVisualStyleBackColor = True
        '
        'CheckBoxAllAdd
        '
        Me.CheckBoxAllAdd.AutoSize = True
        Me.CheckBoxAllAdd.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxAllAdd.Checked = True
        Me.CheckBoxAllAdd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxAllAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxAllAdd.Location = New System.Drawing.Point(480, 4)
        Me.CheckBoxAllAdd.Name = "CheckBoxAllAdd"
        Me.CheckBoxAllAdd.Size = New System.Drawing.Size(112, 23)
        Me.CheckBoxAllAdd.TabIndex = 3
        Me.CheckBoxAllAdd.Text = "Add"
        Me.CheckBoxAllAdd.UseVisualStyleBackColor = True
        '
        'CheckBoxAllEdit
        '
        Me.CheckBoxAllEdit.AutoSize = True
        Me.CheckBoxAllEdit.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxAllEdit.Checked = True
        Me.CheckBoxAllEdit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxAllEdit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxAllEdit.Location = New System.Drawing.Point(361, 4)
        Me.CheckBoxAllEdit.Name = "CheckBoxAllEdit"
        Me.CheckBoxAllEdit.Size = New System.Drawing.Size(112, 23)
        Me.CheckBoxAllEdit.TabIndex = 2
        Me.CheckBoxAllEdit.Text = "Edit"
        Me.CheckBoxAllEdit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(4, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 29)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Page name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxAllView
        '
        Me.CheckBoxAllView.AutoSize = True
        Me.CheckBoxAllView.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxAllView.Checked = True
        Me.CheckBoxAllView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxAllView.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxAllView.Location = New System.Drawing.Point(242, 4)
        Me.CheckBoxAllView.Name = "CheckBoxAllView"
        Me.CheckBoxAllView.Size = New System.Drawing.Size(112, 23)
        Me.CheckBoxAllView.TabIndex = 1
        Me.CheckBoxAllView.Text = "View"
        Me.CheckBoxAllView.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label10)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(718, 51)
        Me.Panel11.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(203, 51)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Log Page Actions"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelEnableAuditTrail
        '
        Me.PanelEnableAuditTrail.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PanelEnableAuditTrail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelEnableAuditTrail.Controls.Add(Me.Button2)
        Me.PanelEnableAuditTrail.Controls.Add(Me.Label13)
        Me.PanelEnableAuditTrail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEnableAuditTrail.Location = New System.Drawing.Point(0, 69)
        Me.PanelEnableAuditTrail.Name = "PanelEnableAuditTrail"
        Me.PanelEnableAuditTrail.Padding = New System.Windows.Forms.Padding(10)
        Me.PanelEnableAuditTrail.Size = New System.Drawing.Size(1497, 538)
        Me.PanelEnableAuditTrail.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(672, 347)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(155, 51)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Enable Audit Log"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(10, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(1475, 516)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Audit Trail is not enabled."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormAuditTrailLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1497, 668)
        Me.Controls.Add(Me.PanelEnableAuditTrail)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAuditTrailLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Audit Trail Log"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabControlLogContentSetup.ResumeLayout(False)
        Me.TabPageLogToTable.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.SelectedFieldsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelFileName.ResumeLayout(False)
        Me.PanelFileName.PerformLayout()
        Me.PanelTableName.ResumeLayout(False)
        Me.PanelTableName.PerformLayout()
        Me.TabPageLogToEmail.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.TxtMailBody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.DataGridViewActionPages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.PanelEnableAuditTrail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents TabControlLogContentSetup As TabControl
    Friend WithEvents TabPageLogToTable As System.Windows.Forms.TabPage
    Friend WithEvents TabPageLogToFile As System.Windows.Forms.TabPage
    Friend WithEvents TxtFilePath As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TabPageLogToEmail As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtMailReceiver As TextBox
    Friend WithEvents BtnStartMailConfig As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents PanelTableName As Panel
    Friend WithEvents SelectedFieldsGridView As DataGridView
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ComboBoxLogDbTableName As ComboBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonDropTableField As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButtonAddTableField As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PanelFileName As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents DataGridViewActionPages As DataGridView
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents PanelEnableAuditTrail As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents CheckBoxEnableAuditLog As CheckBox
    Friend WithEvents ComboBoxLogLocation As ComboBox
    Friend WithEvents CheckBoxLogUserLogins As CheckBox
    Friend WithEvents CheckBoxLogFailedRequest As CheckBox
    Friend WithEvents Panel8 As Panel
    Private WithEvents TxtMailBody As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TxtMailTitle As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents CheckBoxAllDelete As CheckBox
    Friend WithEvents CheckBoxAllAdd As CheckBox
    Friend WithEvents CheckBoxAllEdit As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBoxAllView As CheckBox
    Friend WithEvents CheckBoxAllList As CheckBox
End Class
