<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFieldDatasource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFieldDatasource))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ActiveFieldLookuptableDatasourceGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PanelSelectConfigOnly = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBoxAjaxLookUp = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDynamicList = New System.Windows.Forms.CheckBox()
        Me.GroupBoxDynamicList = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxDependentField = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxLinkedField = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableFieldLabelListCombox = New System.Windows.Forms.ComboBox()
        Me.TableListComboBox = New System.Windows.Forms.ComboBox()
        Me.TableFieldListCombox = New System.Windows.Forms.ComboBox()
        Me.TableFieldListOrderTypeCombox = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TableFieldListOrderByCombox = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ActiveFieldSQLDatasourceGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxJsonCustomList = New System.Windows.Forms.ComboBox()
        Me.ActiveFieldStaticDatasourceGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.label = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelDynamicSelect = New System.Windows.Forms.Panel()
        Me.FormSqlEditor1 = New EvvaNex.FormSqlEditor()
        Me.PanelAjaxSearch = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ActiveFieldLookuptableDatasourceGroupBox1.SuspendLayout()
        Me.PanelSelectConfigOnly.SuspendLayout()
        Me.GroupBoxDynamicList.SuspendLayout()
        Me.ActiveFieldSQLDatasourceGroupBox1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ActiveFieldStaticDatasourceGroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelDynamicSelect.SuspendLayout()
        Me.PanelAjaxSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(987, 791)
        Me.Panel1.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 51)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(987, 740)
        Me.Panel3.TabIndex = 22
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ActiveFieldLookuptableDatasourceGroupBox1)
        Me.Panel5.Controls.Add(Me.ActiveFieldSQLDatasourceGroupBox1)
        Me.Panel5.Controls.Add(Me.GroupBox1)
        Me.Panel5.Controls.Add(Me.ActiveFieldStaticDatasourceGroupBox1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 43)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel5.Size = New System.Drawing.Size(987, 641)
        Me.Panel5.TabIndex = 37
        '
        'ActiveFieldLookuptableDatasourceGroupBox1
        '
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.Button3)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.PanelSelectConfigOnly)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.Label2)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.TableFieldLabelListCombox)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.TableListComboBox)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.TableFieldListCombox)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.TableFieldListOrderTypeCombox)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.Label10)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.TableFieldListOrderByCombox)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.CheckBox1)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.Label9)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Controls.Add(Me.Label8)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Name = "ActiveFieldLookuptableDatasourceGroupBox1"
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Size = New System.Drawing.Size(947, 601)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.TabIndex = 27
        Me.ActiveFieldLookuptableDatasourceGroupBox1.TabStop = False
        Me.ActiveFieldLookuptableDatasourceGroupBox1.Text = "Source From Database Table"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(248, 550)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(160, 43)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "Edit Query"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PanelSelectConfigOnly
        '
        Me.PanelSelectConfigOnly.Controls.Add(Me.PanelAjaxSearch)
        Me.PanelSelectConfigOnly.Controls.Add(Me.PanelDynamicSelect)
        Me.PanelSelectConfigOnly.Location = New System.Drawing.Point(29, 259)
        Me.PanelSelectConfigOnly.Name = "PanelSelectConfigOnly"
        Me.PanelSelectConfigOnly.Size = New System.Drawing.Size(672, 285)
        Me.PanelSelectConfigOnly.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label11.Location = New System.Drawing.Point(16, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(412, 20)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Load options when user start typing. (Only for Select Control)"
        '
        'CheckBoxAjaxLookUp
        '
        Me.CheckBoxAjaxLookUp.AutoSize = True
        Me.CheckBoxAjaxLookUp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CheckBoxAjaxLookUp.Location = New System.Drawing.Point(18, 5)
        Me.CheckBoxAjaxLookUp.Name = "CheckBoxAjaxLookUp"
        Me.CheckBoxAjaxLookUp.Size = New System.Drawing.Size(192, 24)
        Me.CheckBoxAjaxLookUp.TabIndex = 19
        Me.CheckBoxAjaxLookUp.Text = "Remote Search Lookup"
        Me.CheckBoxAjaxLookUp.UseVisualStyleBackColor = True
        '
        'CheckBoxDynamicList
        '
        Me.CheckBoxDynamicList.AutoSize = True
        Me.CheckBoxDynamicList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CheckBoxDynamicList.Location = New System.Drawing.Point(18, 10)
        Me.CheckBoxDynamicList.Name = "CheckBoxDynamicList"
        Me.CheckBoxDynamicList.Size = New System.Drawing.Size(193, 24)
        Me.CheckBoxDynamicList.TabIndex = 18
        Me.CheckBoxDynamicList.Text = "Dynamic Select Lookup"
        Me.CheckBoxDynamicList.UseVisualStyleBackColor = True
        '
        'GroupBoxDynamicList
        '
        Me.GroupBoxDynamicList.Controls.Add(Me.Label7)
        Me.GroupBoxDynamicList.Controls.Add(Me.ComboBoxDependentField)
        Me.GroupBoxDynamicList.Controls.Add(Me.Label6)
        Me.GroupBoxDynamicList.Controls.Add(Me.ComboBoxLinkedField)
        Me.GroupBoxDynamicList.Controls.Add(Me.Label5)
        Me.GroupBoxDynamicList.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDynamicList.Location = New System.Drawing.Point(19, 40)
        Me.GroupBoxDynamicList.Name = "GroupBoxDynamicList"
        Me.GroupBoxDynamicList.Size = New System.Drawing.Size(603, 159)
        Me.GroupBoxDynamicList.TabIndex = 17
        Me.GroupBoxDynamicList.TabStop = False
        Me.GroupBoxDynamicList.Text = "Lookup Field For Dynamic Selection"
        Me.GroupBoxDynamicList.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.7!)
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(18, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(561, 48)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "The Select control options will be populated based on the current value of the Dep" &
    "endent Field"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxDependentField
        '
        Me.ComboBoxDependentField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDependentField.FormattingEnabled = True
        Me.ComboBoxDependentField.Location = New System.Drawing.Point(307, 67)
        Me.ComboBoxDependentField.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBoxDependentField.Name = "ComboBoxDependentField"
        Me.ComboBoxDependentField.Size = New System.Drawing.Size(272, 28)
        Me.ComboBoxDependentField.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 20)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Dependent Field"
        '
        'ComboBoxLinkedField
        '
        Me.ComboBoxLinkedField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLinkedField.FormattingEnabled = True
        Me.ComboBoxLinkedField.Location = New System.Drawing.Point(23, 67)
        Me.ComboBoxLinkedField.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBoxLinkedField.Name = "ComboBoxLinkedField"
        Me.ComboBoxLinkedField.Size = New System.Drawing.Size(262, 28)
        Me.ComboBoxLinkedField.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 42)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Matched Field"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 139)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Label Field"
        '
        'TableFieldLabelListCombox
        '
        Me.TableFieldLabelListCombox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableFieldLabelListCombox.FormattingEnabled = True
        Me.TableFieldLabelListCombox.Location = New System.Drawing.Point(123, 136)
        Me.TableFieldLabelListCombox.Margin = New System.Windows.Forms.Padding(5)
        Me.TableFieldLabelListCombox.Name = "TableFieldLabelListCombox"
        Me.TableFieldLabelListCombox.Size = New System.Drawing.Size(349, 28)
        Me.TableFieldLabelListCombox.TabIndex = 10
        '
        'TableListComboBox
        '
        Me.TableListComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableListComboBox.FormattingEnabled = True
        Me.TableListComboBox.Location = New System.Drawing.Point(123, 35)
        Me.TableListComboBox.Margin = New System.Windows.Forms.Padding(5)
        Me.TableListComboBox.Name = "TableListComboBox"
        Me.TableListComboBox.Size = New System.Drawing.Size(349, 28)
        Me.TableListComboBox.TabIndex = 9
        '
        'TableFieldListCombox
        '
        Me.TableFieldListCombox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableFieldListCombox.FormattingEnabled = True
        Me.TableFieldListCombox.Location = New System.Drawing.Point(123, 84)
        Me.TableFieldListCombox.Margin = New System.Windows.Forms.Padding(5)
        Me.TableFieldListCombox.Name = "TableFieldListCombox"
        Me.TableFieldListCombox.Size = New System.Drawing.Size(349, 28)
        Me.TableFieldListCombox.TabIndex = 8
        '
        'TableFieldListOrderTypeCombox
        '
        Me.TableFieldListOrderTypeCombox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableFieldListOrderTypeCombox.FormattingEnabled = True
        Me.TableFieldListOrderTypeCombox.Items.AddRange(New Object() {"", "ASC", "DESC"})
        Me.TableFieldListOrderTypeCombox.Location = New System.Drawing.Point(397, 190)
        Me.TableFieldListOrderTypeCombox.Margin = New System.Windows.Forms.Padding(5)
        Me.TableFieldListOrderTypeCombox.Name = "TableFieldListOrderTypeCombox"
        Me.TableFieldListOrderTypeCombox.Size = New System.Drawing.Size(75, 28)
        Me.TableFieldListOrderTypeCombox.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(29, 190)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 20)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Order By"
        '
        'TableFieldListOrderByCombox
        '
        Me.TableFieldListOrderByCombox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableFieldListOrderByCombox.FormattingEnabled = True
        Me.TableFieldListOrderByCombox.Location = New System.Drawing.Point(123, 189)
        Me.TableFieldListOrderByCombox.Margin = New System.Windows.Forms.Padding(5)
        Me.TableFieldListOrderByCombox.Name = "TableFieldListOrderByCombox"
        Me.TableFieldListOrderByCombox.Size = New System.Drawing.Size(264, 28)
        Me.TableFieldListOrderByCombox.TabIndex = 5
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(123, 227)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(85, 24)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Distinct"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(29, 92)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Value Field"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 38)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Table Name"
        '
        'ActiveFieldSQLDatasourceGroupBox1
        '
        Me.ActiveFieldSQLDatasourceGroupBox1.Controls.Add(Me.FormSqlEditor1)
        Me.ActiveFieldSQLDatasourceGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActiveFieldSQLDatasourceGroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveFieldSQLDatasourceGroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.ActiveFieldSQLDatasourceGroupBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.ActiveFieldSQLDatasourceGroupBox1.Name = "ActiveFieldSQLDatasourceGroupBox1"
        Me.ActiveFieldSQLDatasourceGroupBox1.Padding = New System.Windows.Forms.Padding(13, 15, 13, 15)
        Me.ActiveFieldSQLDatasourceGroupBox1.Size = New System.Drawing.Size(947, 601)
        Me.ActiveFieldSQLDatasourceGroupBox1.TabIndex = 30
        Me.ActiveFieldSQLDatasourceGroupBox1.TabStop = False
        Me.ActiveFieldSQLDatasourceGroupBox1.Text = "Source From Custom SQL Statement"
        Me.ActiveFieldSQLDatasourceGroupBox1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBoxJsonCustomList)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15)
        Me.GroupBox1.Size = New System.Drawing.Size(947, 601)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Quick List"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AutoWordSelection = True
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(15, 112)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(917, 474)
        Me.RichTextBox1.TabIndex = 41
        Me.RichTextBox1.Text = ""
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.ForeColor = System.Drawing.Color.Teal
        Me.Label3.Location = New System.Drawing.Point(15, 63)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(10)
        Me.Label3.Size = New System.Drawing.Size(917, 49)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Enter Each Value on a New Line"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ComboBoxJsonCustomList
        '
        Me.ComboBoxJsonCustomList.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBoxJsonCustomList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxJsonCustomList.FormattingEnabled = True
        Me.ComboBoxJsonCustomList.Location = New System.Drawing.Point(15, 35)
        Me.ComboBoxJsonCustomList.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBoxJsonCustomList.Name = "ComboBoxJsonCustomList"
        Me.ComboBoxJsonCustomList.Size = New System.Drawing.Size(917, 28)
        Me.ComboBoxJsonCustomList.TabIndex = 31
        '
        'ActiveFieldStaticDatasourceGroupBox1
        '
        Me.ActiveFieldStaticDatasourceGroupBox1.BackColor = System.Drawing.Color.White
        Me.ActiveFieldStaticDatasourceGroupBox1.Controls.Add(Me.DataGridView1)
        Me.ActiveFieldStaticDatasourceGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActiveFieldStaticDatasourceGroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveFieldStaticDatasourceGroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.ActiveFieldStaticDatasourceGroupBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.ActiveFieldStaticDatasourceGroupBox1.Name = "ActiveFieldStaticDatasourceGroupBox1"
        Me.ActiveFieldStaticDatasourceGroupBox1.Padding = New System.Windows.Forms.Padding(13, 15, 13, 15)
        Me.ActiveFieldStaticDatasourceGroupBox1.Size = New System.Drawing.Size(947, 601)
        Me.ActiveFieldStaticDatasourceGroupBox1.TabIndex = 25
        Me.ActiveFieldStaticDatasourceGroupBox1.TabStop = False
        Me.ActiveFieldStaticDatasourceGroupBox1.Text = "Enter Values"
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.value, Me.label})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(13, 35)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.Size = New System.Drawing.Size(921, 551)
        Me.DataGridView1.TabIndex = 1
        '
        'value
        '
        Me.value.HeaderText = "Value"
        Me.value.MinimumWidth = 6
        Me.value.Name = "value"
        '
        'label
        '
        Me.label.HeaderText = "Label"
        Me.label.MinimumWidth = 6
        Me.label.Name = "label"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.RadioButton3)
        Me.Panel4.Controls.Add(Me.RadioButton2)
        Me.Panel4.Controls.Add(Me.RadioButton1)
        Me.Panel4.Controls.Add(Me.RadioButton4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(987, 43)
        Me.Panel4.TabIndex = 35
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(428, 5)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(5)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.RadioButton3.Size = New System.Drawing.Size(110, 33)
        Me.RadioButton3.TabIndex = 29
        Me.RadioButton3.Text = "Custom SQL"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(287, 5)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(5)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Padding = New System.Windows.Forms.Padding(0, 5, 40, 5)
        Me.RadioButton2.Size = New System.Drawing.Size(141, 33)
        Me.RadioButton2.TabIndex = 28
        Me.RadioButton2.Text = "Data Table"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(143, 5)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Padding = New System.Windows.Forms.Padding(0, 4, 40, 4)
        Me.RadioButton1.Size = New System.Drawing.Size(144, 33)
        Me.RadioButton1.TabIndex = 26
        Me.RadioButton1.Text = "Enter Value"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(5, 5)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(5)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Padding = New System.Windows.Forms.Padding(5, 5, 40, 5)
        Me.RadioButton4.Size = New System.Drawing.Size(138, 33)
        Me.RadioButton4.TabIndex = 34
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Quick List"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 684)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(987, 56)
        Me.Panel6.TabIndex = 42
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button2.Location = New System.Drawing.Point(5, 5)
        Me.Button2.Margin = New System.Windows.Forms.Padding(5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 46)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(885, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 46)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(987, 51)
        Me.Panel2.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10)
        Me.Label1.Size = New System.Drawing.Size(539, 51)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Field Datasource | Autocomplete Datasource"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelDynamicSelect
        '
        Me.PanelDynamicSelect.Controls.Add(Me.CheckBoxDynamicList)
        Me.PanelDynamicSelect.Controls.Add(Me.GroupBoxDynamicList)
        Me.PanelDynamicSelect.Location = New System.Drawing.Point(0, 72)
        Me.PanelDynamicSelect.Name = "PanelDynamicSelect"
        Me.PanelDynamicSelect.Size = New System.Drawing.Size(652, 206)
        Me.PanelDynamicSelect.TabIndex = 21
        '
        'FormSqlEditor1
        '
        Me.FormSqlEditor1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FormSqlEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormSqlEditor1.Location = New System.Drawing.Point(13, 35)
        Me.FormSqlEditor1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FormSqlEditor1.Name = "FormSqlEditor1"
        Me.FormSqlEditor1.Size = New System.Drawing.Size(921, 551)
        Me.FormSqlEditor1.TabIndex = 0
        '
        'PanelAjaxSearch
        '
        Me.PanelAjaxSearch.Controls.Add(Me.Label11)
        Me.PanelAjaxSearch.Controls.Add(Me.CheckBoxAjaxLookUp)
        Me.PanelAjaxSearch.Location = New System.Drawing.Point(0, 0)
        Me.PanelAjaxSearch.Name = "PanelAjaxSearch"
        Me.PanelAjaxSearch.Size = New System.Drawing.Size(651, 72)
        Me.PanelAjaxSearch.TabIndex = 22
        '
        'FormFieldDatasource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(987, 791)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "FormFieldDatasource"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Field Datasource"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.ResumeLayout(False)
        Me.ActiveFieldLookuptableDatasourceGroupBox1.PerformLayout()
        Me.PanelSelectConfigOnly.ResumeLayout(False)
        Me.GroupBoxDynamicList.ResumeLayout(False)
        Me.GroupBoxDynamicList.PerformLayout()
        Me.ActiveFieldSQLDatasourceGroupBox1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ActiveFieldStaticDatasourceGroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelDynamicSelect.ResumeLayout(False)
        Me.PanelDynamicSelect.PerformLayout()
        Me.PanelAjaxSearch.ResumeLayout(False)
        Me.PanelAjaxSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ActiveFieldSQLDatasourceGroupBox1 As GroupBox
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents ActiveFieldLookuptableDatasourceGroupBox1 As GroupBox
    Friend WithEvents TableListComboBox As ComboBox
    Friend WithEvents TableFieldListCombox As ComboBox
    Friend WithEvents TableFieldListOrderTypeCombox As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TableFieldListOrderByCombox As ComboBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents ActiveFieldStaticDatasourceGroupBox1 As GroupBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents ComboBoxJsonCustomList As ComboBox
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents Panel5 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents value As DataGridViewTextBoxColumn
    Friend WithEvents label As DataGridViewTextBoxColumn
    Friend WithEvents Label2 As Label
    Friend WithEvents TableFieldLabelListCombox As ComboBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ComboBoxLinkedField As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBoxDependentField As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBoxDynamicList As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents CheckBoxAjaxLookUp As CheckBox
    Friend WithEvents CheckBoxDynamicList As CheckBox
    Friend WithEvents PanelSelectConfigOnly As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents FormSqlEditor1 As FormSqlEditor
    Friend WithEvents Button3 As Button
    Friend WithEvents PanelDynamicSelect As Panel
    Friend WithEvents PanelAjaxSearch As Panel
End Class
