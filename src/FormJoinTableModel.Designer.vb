<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJoinTableModel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormJoinTableModel))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AllTableJoined = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtJoinType = New System.Windows.Forms.ComboBox()
        Me.TxtLeftField = New System.Windows.Forms.ComboBox()
        Me.TxtRightField = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonRemove = New System.Windows.Forms.Button()
        Me.AllTableList = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sqleditor_fctb = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtTableAlias = New System.Windows.Forms.TextBox()
        Me.ButtonChangeTableAlias = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sqleditor_fctb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 25)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Join Tables"
        '
        'AllTableJoined
        '
        Me.AllTableJoined.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AllTableJoined.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllTableJoined.FormattingEnabled = True
        Me.AllTableJoined.ItemHeight = 25
        Me.AllTableJoined.Location = New System.Drawing.Point(314, 86)
        Me.AllTableJoined.Name = "AllTableJoined"
        Me.AllTableJoined.Size = New System.Drawing.Size(263, 277)
        Me.AllTableJoined.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 453)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5, 7, 5, 7)
        Me.Panel2.Size = New System.Drawing.Size(1154, 62)
        Me.Panel2.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(1038, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 48)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtJoinType
        '
        Me.TxtJoinType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtJoinType.FormattingEnabled = True
        Me.TxtJoinType.Items.AddRange(New Object() {"INNER JOIN", "LEFT JOIN", "RIGHT JOIN"})
        Me.TxtJoinType.Location = New System.Drawing.Point(159, 18)
        Me.TxtJoinType.Name = "TxtJoinType"
        Me.TxtJoinType.Size = New System.Drawing.Size(383, 28)
        Me.TxtJoinType.TabIndex = 16
        '
        'TxtLeftField
        '
        Me.TxtLeftField.FormattingEnabled = True
        Me.TxtLeftField.Location = New System.Drawing.Point(159, 60)
        Me.TxtLeftField.Name = "TxtLeftField"
        Me.TxtLeftField.Size = New System.Drawing.Size(383, 28)
        Me.TxtLeftField.TabIndex = 17
        '
        'TxtRightField
        '
        Me.TxtRightField.FormattingEnabled = True
        Me.TxtRightField.Location = New System.Drawing.Point(159, 101)
        Me.TxtRightField.Name = "TxtRightField"
        Me.TxtRightField.Size = New System.Drawing.Size(383, 28)
        Me.TxtRightField.TabIndex = 18
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1154, 55)
        Me.Panel3.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Join Type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Left Field"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Right Field"
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(196, 131)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(112, 29)
        Me.ButtonRemove.TabIndex = 23
        Me.ButtonRemove.Text = "<< Remove"
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'AllTableList
        '
        Me.AllTableList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AllTableList.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllTableList.FormattingEnabled = True
        Me.AllTableList.ItemHeight = 25
        Me.AllTableList.Location = New System.Drawing.Point(19, 86)
        Me.AllTableList.Name = "AllTableList"
        Me.AllTableList.Size = New System.Drawing.Size(171, 277)
        Me.AllTableList.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TxtRightField)
        Me.Panel1.Controls.Add(Me.TxtJoinType)
        Me.Panel1.Controls.Add(Me.TxtLeftField)
        Me.Panel1.Location = New System.Drawing.Point(587, 86)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(554, 150)
        Me.Panel1.TabIndex = 25
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(196, 86)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(112, 29)
        Me.ButtonAdd.TabIndex = 26
        Me.ButtonAdd.Text = "Add Table >>"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(583, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 20)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Sample sql statment structure"
        '
        'sqleditor_fctb
        '
        Me.sqleditor_fctb.AllowSeveralTextStyleDrawing = True
        Me.sqleditor_fctb.AutoCompleteBrackets = True
        Me.sqleditor_fctb.AutoCompleteBracketsList = New Char() {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.sqleditor_fctb.AutoIndentCharsPatterns = ""
        Me.sqleditor_fctb.AutoScrollMinSize = New System.Drawing.Size(0, 19)
        Me.sqleditor_fctb.BackBrush = Nothing
        Me.sqleditor_fctb.BackColor = System.Drawing.SystemColors.Control
        Me.sqleditor_fctb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sqleditor_fctb.CharHeight = 19
        Me.sqleditor_fctb.CharWidth = 9
        Me.sqleditor_fctb.CommentPrefix = "--"
        Me.sqleditor_fctb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sqleditor_fctb.DescriptionFile = ""
        Me.sqleditor_fctb.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.sqleditor_fctb.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.sqleditor_fctb.IsReplaceMode = False
        Me.sqleditor_fctb.Language = FastColoredTextBoxNS.Language.SQL
        Me.sqleditor_fctb.LeftBracket = Global.Microsoft.VisualBasic.ChrW(40)
        Me.sqleditor_fctb.Location = New System.Drawing.Point(587, 274)
        Me.sqleditor_fctb.Margin = New System.Windows.Forms.Padding(4)
        Me.sqleditor_fctb.Name = "sqleditor_fctb"
        Me.sqleditor_fctb.Paddings = New System.Windows.Forms.Padding(0)
        Me.sqleditor_fctb.ReadOnly = True
        Me.sqleditor_fctb.RightBracket = Global.Microsoft.VisualBasic.ChrW(41)
        Me.sqleditor_fctb.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sqleditor_fctb.ServiceColors = CType(resources.GetObject("sqleditor_fctb.ServiceColors"), FastColoredTextBoxNS.ServiceColors)
        Me.sqleditor_fctb.ShowFoldingLines = True
        Me.sqleditor_fctb.ShowLineNumbers = False
        Me.sqleditor_fctb.Size = New System.Drawing.Size(554, 89)
        Me.sqleditor_fctb.TabIndex = 29
        Me.sqleditor_fctb.WordWrap = True
        Me.sqleditor_fctb.Zoom = 100
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(19, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 20)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Select Tables"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(310, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 20)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Joined Tables"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(583, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 20)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Join Conditions"
        '
        'TxtTableAlias
        '
        Me.TxtTableAlias.Location = New System.Drawing.Point(314, 401)
        Me.TxtTableAlias.Name = "TxtTableAlias"
        Me.TxtTableAlias.ReadOnly = True
        Me.TxtTableAlias.Size = New System.Drawing.Size(181, 27)
        Me.TxtTableAlias.TabIndex = 33
        '
        'ButtonChangeTableAlias
        '
        Me.ButtonChangeTableAlias.Location = New System.Drawing.Point(502, 401)
        Me.ButtonChangeTableAlias.Name = "ButtonChangeTableAlias"
        Me.ButtonChangeTableAlias.Size = New System.Drawing.Size(75, 29)
        Me.ButtonChangeTableAlias.TabIndex = 35
        Me.ButtonChangeTableAlias.Text = "Change"
        Me.ButtonChangeTableAlias.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(310, 378)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 20)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Table Alias"
        '
        'FormJoinTableModel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1154, 515)
        Me.Controls.Add(Me.ButtonChangeTableAlias)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtTableAlias)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.sqleditor_fctb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.AllTableList)
        Me.Controls.Add(Me.ButtonRemove)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.AllTableJoined)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormPageSelector"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Join Tables"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sqleditor_fctb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents AllTableJoined As ListBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents TxtJoinType As ComboBox
    Friend WithEvents TxtLeftField As ComboBox
    Friend WithEvents TxtRightField As ComboBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ButtonRemove As Button
    Friend WithEvents AllTableList As ListBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ButtonAdd As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents sqleditor_fctb As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtTableAlias As TextBox
    Friend WithEvents ButtonChangeTableAlias As Button
    Friend WithEvents Label9 As Label
End Class
