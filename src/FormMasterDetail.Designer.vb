<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMasterDetail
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMasterDetail))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtLinkClass = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtIcon = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtMasterTable = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtMasterTableField = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGridViewPageFieldProps = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ActiveActionPagesDataGridView = New System.Windows.Forms.DataGridView()
        Me.ButtonMovePageUp = New System.Windows.Forms.Button()
        Me.ButtonMovePageDown = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblSampleRelation = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDetailTableField = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDetailTable = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtRecordDisplayTxt = New System.Windows.Forms.ComboBox()
        Me.TxtListPageDisplayStyle = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridViewPageFieldProps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActiveActionPagesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 663)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(7)
        Me.Panel2.Size = New System.Drawing.Size(1051, 61)
        Me.Panel2.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(942, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 47)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(7, 3, 7, 3)
        Me.Label5.Size = New System.Drawing.Size(266, 63)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Set Master Details Relation"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.ButtonMovePageUp)
        Me.Panel1.Controls.Add(Me.ButtonMovePageDown)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1051, 663)
        Me.Panel1.TabIndex = 8
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtLinkClass)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.TxtIcon)
        Me.GroupBox5.Location = New System.Drawing.Point(29, 267)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(997, 74)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        '
        'TxtLinkClass
        '
        Me.TxtLinkClass.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLinkClass.FormattingEnabled = True
        Me.TxtLinkClass.Items.AddRange(New Object() {"btn btn-primary", "btn btn-secondary", "btn btn-info", "btn btn-warning", "btn btn-danger", "btn btn-success", "btn btn-light", "btn btn-dark", "btn btn-white", "btn btn-link"})
        Me.TxtLinkClass.Location = New System.Drawing.Point(637, 23)
        Me.TxtLinkClass.Name = "TxtLinkClass"
        Me.TxtLinkClass.Size = New System.Drawing.Size(329, 31)
        Me.TxtLinkClass.TabIndex = 31
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(407, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 26)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "Pick"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(493, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 19)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Record Link Class"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(23, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 19)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Record Icon"
        '
        'TxtIcon
        '
        Me.TxtIcon.Location = New System.Drawing.Point(121, 23)
        Me.TxtIcon.Name = "TxtIcon"
        Me.TxtIcon.Size = New System.Drawing.Size(280, 26)
        Me.TxtIcon.TabIndex = 26
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.TxtMasterTable)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.TxtMasterTableField)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(29, 75)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 176)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Master Table"
        '
        'TxtMasterTable
        '
        Me.TxtMasterTable.Location = New System.Drawing.Point(27, 52)
        Me.TxtMasterTable.Name = "TxtMasterTable"
        Me.TxtMasterTable.ReadOnly = True
        Me.TxtMasterTable.Size = New System.Drawing.Size(246, 30)
        Me.TxtMasterTable.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(24, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(179, 19)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Master Table Foreign Key"
        '
        'TxtMasterTableField
        '
        Me.TxtMasterTableField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtMasterTableField.FormattingEnabled = True
        Me.TxtMasterTableField.Location = New System.Drawing.Point(27, 120)
        Me.TxtMasterTableField.Name = "TxtMasterTableField"
        Me.TxtMasterTableField.Size = New System.Drawing.Size(247, 31)
        Me.TxtMasterTableField.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(23, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 19)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Master Table"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Panel4)
        Me.GroupBox3.Controls.Add(Me.ActiveActionPagesDataGridView)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(72, 347)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(10)
        Me.GroupBox3.Size = New System.Drawing.Size(954, 310)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Detail Page Properties"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DataGridViewPageFieldProps)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(374, 33)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(570, 267)
        Me.Panel4.TabIndex = 24
        '
        'DataGridViewPageFieldProps
        '
        Me.DataGridViewPageFieldProps.AllowUserToAddRows = False
        Me.DataGridViewPageFieldProps.AllowUserToDeleteRows = False
        Me.DataGridViewPageFieldProps.AllowUserToResizeRows = False
        Me.DataGridViewPageFieldProps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewPageFieldProps.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewPageFieldProps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridViewPageFieldProps.CausesValidation = False
        Me.DataGridViewPageFieldProps.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPageFieldProps.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewPageFieldProps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPageFieldProps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPageFieldProps.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewPageFieldProps.GridColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewPageFieldProps.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridViewPageFieldProps.Location = New System.Drawing.Point(10, 43)
        Me.DataGridViewPageFieldProps.MultiSelect = False
        Me.DataGridViewPageFieldProps.Name = "DataGridViewPageFieldProps"
        Me.DataGridViewPageFieldProps.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridViewPageFieldProps.RowHeadersVisible = False
        Me.DataGridViewPageFieldProps.RowHeadersWidth = 51
        Me.DataGridViewPageFieldProps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewPageFieldProps.Size = New System.Drawing.Size(550, 214)
        Me.DataGridViewPageFieldProps.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(10, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.Label6.Size = New System.Drawing.Size(321, 33)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "You Can Pass Values To The Form Fields"
        '
        'ActiveActionPagesDataGridView
        '
        Me.ActiveActionPagesDataGridView.AllowUserToAddRows = False
        Me.ActiveActionPagesDataGridView.AllowUserToDeleteRows = False
        Me.ActiveActionPagesDataGridView.AllowUserToResizeRows = False
        Me.ActiveActionPagesDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ActiveActionPagesDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.ActiveActionPagesDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ActiveActionPagesDataGridView.CausesValidation = False
        Me.ActiveActionPagesDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ActiveActionPagesDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.ActiveActionPagesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ActiveActionPagesDataGridView.Dock = System.Windows.Forms.DockStyle.Left
        Me.ActiveActionPagesDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.ActiveActionPagesDataGridView.GridColor = System.Drawing.Color.Gainsboro
        Me.ActiveActionPagesDataGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ActiveActionPagesDataGridView.Location = New System.Drawing.Point(10, 33)
        Me.ActiveActionPagesDataGridView.MultiSelect = False
        Me.ActiveActionPagesDataGridView.Name = "ActiveActionPagesDataGridView"
        Me.ActiveActionPagesDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.ActiveActionPagesDataGridView.RowHeadersVisible = False
        Me.ActiveActionPagesDataGridView.RowHeadersWidth = 51
        Me.ActiveActionPagesDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ActiveActionPagesDataGridView.Size = New System.Drawing.Size(364, 267)
        Me.ActiveActionPagesDataGridView.TabIndex = 22
        '
        'ButtonMovePageUp
        '
        Me.ButtonMovePageUp.Image = My.Resources.Resources.up_24
        Me.ButtonMovePageUp.Location = New System.Drawing.Point(29, 347)
        Me.ButtonMovePageUp.Name = "ButtonMovePageUp"
        Me.ButtonMovePageUp.Size = New System.Drawing.Size(37, 39)
        Me.ButtonMovePageUp.TabIndex = 20
        Me.ButtonMovePageUp.UseVisualStyleBackColor = True
        '
        'ButtonMovePageDown
        '
        Me.ButtonMovePageDown.Image = My.Resources.Resources.down_24
        Me.ButtonMovePageDown.Location = New System.Drawing.Point(29, 405)
        Me.ButtonMovePageDown.Name = "ButtonMovePageDown"
        Me.ButtonMovePageDown.Size = New System.Drawing.Size(37, 39)
        Me.ButtonMovePageDown.TabIndex = 21
        Me.ButtonMovePageDown.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.LblSampleRelation)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1051, 63)
        Me.Panel3.TabIndex = 23
        '
        'LblSampleRelation
        '
        Me.LblSampleRelation.BackColor = System.Drawing.Color.Transparent
        Me.LblSampleRelation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSampleRelation.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSampleRelation.ForeColor = System.Drawing.Color.Lime
        Me.LblSampleRelation.Location = New System.Drawing.Point(266, 0)
        Me.LblSampleRelation.Name = "LblSampleRelation"
        Me.LblSampleRelation.Padding = New System.Windows.Forms.Padding(7, 3, 7, 3)
        Me.LblSampleRelation.Size = New System.Drawing.Size(785, 63)
        Me.LblSampleRelation.TabIndex = 14
        Me.LblSampleRelation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtDetailTableField)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TxtDetailTable)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(365, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 176)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detail Table"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(24, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Detail Table Primary Key"
        '
        'TxtDetailTableField
        '
        Me.TxtDetailTableField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtDetailTableField.FormattingEnabled = True
        Me.TxtDetailTableField.Location = New System.Drawing.Point(27, 120)
        Me.TxtDetailTableField.Name = "TxtDetailTableField"
        Me.TxtDetailTableField.Size = New System.Drawing.Size(247, 31)
        Me.TxtDetailTableField.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(23, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Detail Table"
        '
        'TxtDetailTable
        '
        Me.TxtDetailTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtDetailTable.FormattingEnabled = True
        Me.TxtDetailTable.Location = New System.Drawing.Point(27, 52)
        Me.TxtDetailTable.Name = "TxtDetailTable"
        Me.TxtDetailTable.Size = New System.Drawing.Size(247, 31)
        Me.TxtDetailTable.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtRecordDisplayTxt)
        Me.GroupBox1.Controls.Add(Me.TxtListPageDisplayStyle)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(712, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 176)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detail Page Display"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(23, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 19)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Record Display Field"
        '
        'TxtRecordDisplayTxt
        '
        Me.TxtRecordDisplayTxt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtRecordDisplayTxt.FormattingEnabled = True
        Me.TxtRecordDisplayTxt.Items.AddRange(New Object() {"--RecordValue--", "View Record"})
        Me.TxtRecordDisplayTxt.Location = New System.Drawing.Point(27, 120)
        Me.TxtRecordDisplayTxt.Name = "TxtRecordDisplayTxt"
        Me.TxtRecordDisplayTxt.Size = New System.Drawing.Size(256, 31)
        Me.TxtRecordDisplayTxt.TabIndex = 12
        '
        'TxtListPageDisplayStyle
        '
        Me.TxtListPageDisplayStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtListPageDisplayStyle.FormattingEnabled = True
        Me.TxtListPageDisplayStyle.Items.AddRange(New Object() {"Modal", "Popover", "Inline"})
        Me.TxtListPageDisplayStyle.Location = New System.Drawing.Point(27, 52)
        Me.TxtListPageDisplayStyle.Name = "TxtListPageDisplayStyle"
        Me.TxtListPageDisplayStyle.Size = New System.Drawing.Size(256, 31)
        Me.TxtListPageDisplayStyle.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(23, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 19)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Page Display Style"
        '
        'FormMasterDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1051, 724)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.3!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMasterDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Master Detail Relation"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridViewPageFieldProps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActiveActionPagesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtDetailTableField As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtDetailTable As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtListPageDisplayStyle As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtRecordDisplayTxt As ComboBox
    Friend WithEvents LblSampleRelation As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ButtonMovePageDown As Button
    Friend WithEvents ButtonMovePageUp As Button
    Friend WithEvents ActiveActionPagesDataGridView As DataGridView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents DataGridViewPageFieldProps As DataGridView
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtMasterTableField As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtMasterTable As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtIcon As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents TxtLinkClass As ComboBox
End Class
