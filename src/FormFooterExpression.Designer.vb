<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFooterExpression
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFooterExpression))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txtexpression = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txtoutput = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txtvarname = New FastColoredTextBoxNS.FastColoredTextBox()
        CType(Me.Txtexpression, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Txtoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txtvarname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Variable Name"
        '
        'Txtexpression
        '
        Me.Txtexpression.AllowSeveralTextStyleDrawing = True
        Me.Txtexpression.AutoCompleteBrackets = True
        Me.Txtexpression.AutoCompleteBracketsList = New Char() {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.Txtexpression.AutoIndentCharsPatterns = "" & Global.Microsoft.VisualBasic.ChrW(10) & "^\s*\$[\w\.\[\]\'\""]+\s*(?<range>=)" &
    "\s*(?<range>[^;]+);" & Global.Microsoft.VisualBasic.ChrW(10) & ""
        Me.Txtexpression.AutoScrollMinSize = New System.Drawing.Size(0, 21)
        Me.Txtexpression.BackBrush = Nothing
        Me.Txtexpression.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txtexpression.BracketsHighlightStrategy = FastColoredTextBoxNS.BracketsHighlightStrategy.Strategy2
        Me.Txtexpression.CharHeight = 21
        Me.Txtexpression.CharWidth = 10
        Me.Txtexpression.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtexpression.DescriptionFile = ""
        Me.Txtexpression.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Txtexpression.Font = New System.Drawing.Font("Consolas", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Txtexpression.IsReplaceMode = False
        Me.Txtexpression.Language = FastColoredTextBoxNS.Language.PHP
        Me.Txtexpression.LeftBracket = Global.Microsoft.VisualBasic.ChrW(40)
        Me.Txtexpression.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(123)
        Me.Txtexpression.Location = New System.Drawing.Point(26, 268)
        Me.Txtexpression.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtexpression.Name = "Txtexpression"
        Me.Txtexpression.Paddings = New System.Windows.Forms.Padding(0)
        Me.Txtexpression.RightBracket = Global.Microsoft.VisualBasic.ChrW(41)
        Me.Txtexpression.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(125)
        Me.Txtexpression.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Txtexpression.ServiceColors = Nothing
        Me.Txtexpression.ShowFoldingLines = True
        Me.Txtexpression.ShowLineNumbers = False
        Me.Txtexpression.Size = New System.Drawing.Size(660, 78)
        Me.Txtexpression.TabIndex = 27
        Me.Txtexpression.WordWrap = True
        Me.Txtexpression.Zoom = 100
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 501)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(712, 50)
        Me.Panel2.TabIndex = 28
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Button2.Location = New System.Drawing.Point(5, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 40)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Cancel"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(605, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 40)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 20)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Expression"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(712, 64)
        Me.Panel1.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(18, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(301, 64)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Edit Field Footer Expression"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txtoutput
        '
        Me.Txtoutput.AllowSeveralTextStyleDrawing = True
        Me.Txtoutput.AutoCompleteBrackets = True
        Me.Txtoutput.AutoCompleteBracketsList = New Char() {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.Txtoutput.AutoIndentCharsPatterns = ""
        Me.Txtoutput.AutoScrollMinSize = New System.Drawing.Size(0, 21)
        Me.Txtoutput.BackBrush = Nothing
        Me.Txtoutput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txtoutput.CharHeight = 21
        Me.Txtoutput.CharWidth = 10
        Me.Txtoutput.CommentPrefix = Nothing
        Me.Txtoutput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtoutput.DescriptionFile = ""
        Me.Txtoutput.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Txtoutput.Font = New System.Drawing.Font("Consolas", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Txtoutput.IsReplaceMode = False
        Me.Txtoutput.Language = FastColoredTextBoxNS.Language.HTML
        Me.Txtoutput.LeftBracket = Global.Microsoft.VisualBasic.ChrW(60)
        Me.Txtoutput.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(40)
        Me.Txtoutput.Location = New System.Drawing.Point(26, 391)
        Me.Txtoutput.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtoutput.Name = "Txtoutput"
        Me.Txtoutput.Paddings = New System.Windows.Forms.Padding(0)
        Me.Txtoutput.RightBracket = Global.Microsoft.VisualBasic.ChrW(62)
        Me.Txtoutput.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(41)
        Me.Txtoutput.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Txtoutput.ServiceColors = Nothing
        Me.Txtoutput.ShowFoldingLines = True
        Me.Txtoutput.ShowLineNumbers = False
        Me.Txtoutput.Size = New System.Drawing.Size(660, 87)
        Me.Txtoutput.TabIndex = 33
        Me.Txtoutput.WordWrap = True
        Me.Txtoutput.Zoom = 100
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 359)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 20)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Display Output"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"", "Sum Field Records", "Average Field Records", "Max Field Record", "Min Field Record"})
        Me.ComboBox1.Location = New System.Drawing.Point(208, 89)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(478, 38)
        Me.ComboBox1.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(22, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Choose Expression"
        '
        'Txtvarname
        '
        Me.Txtvarname.AllowSeveralTextStyleDrawing = True
        Me.Txtvarname.AutoCompleteBrackets = True
        Me.Txtvarname.AutoCompleteBracketsList = New Char() {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.Txtvarname.AutoIndentCharsPatterns = "" & Global.Microsoft.VisualBasic.ChrW(10) & "^\s*\$[\w\.\[\]\'\""]+\s*(?<range>=)" &
    "\s*(?<range>[^;]+);" & Global.Microsoft.VisualBasic.ChrW(10) & ""
        Me.Txtvarname.AutoScrollMinSize = New System.Drawing.Size(0, 21)
        Me.Txtvarname.BackBrush = Nothing
        Me.Txtvarname.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txtvarname.BracketsHighlightStrategy = FastColoredTextBoxNS.BracketsHighlightStrategy.Strategy2
        Me.Txtvarname.CharHeight = 21
        Me.Txtvarname.CharWidth = 10
        Me.Txtvarname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtvarname.DescriptionFile = ""
        Me.Txtvarname.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Txtvarname.Font = New System.Drawing.Font("Consolas", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Txtvarname.IsReplaceMode = False
        Me.Txtvarname.Language = FastColoredTextBoxNS.Language.PHP
        Me.Txtvarname.LeftBracket = Global.Microsoft.VisualBasic.ChrW(40)
        Me.Txtvarname.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(123)
        Me.Txtvarname.Location = New System.Drawing.Point(26, 176)
        Me.Txtvarname.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtvarname.Name = "Txtvarname"
        Me.Txtvarname.Paddings = New System.Windows.Forms.Padding(0)
        Me.Txtvarname.RightBracket = Global.Microsoft.VisualBasic.ChrW(41)
        Me.Txtvarname.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(125)
        Me.Txtvarname.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Txtvarname.ServiceColors = Nothing
        Me.Txtvarname.ShowFoldingLines = True
        Me.Txtvarname.ShowLineNumbers = False
        Me.Txtvarname.Size = New System.Drawing.Size(660, 45)
        Me.Txtvarname.TabIndex = 35
        Me.Txtvarname.WordWrap = True
        Me.Txtvarname.Zoom = 100
        '
        'FormFooterExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(712, 551)
        Me.Controls.Add(Me.Txtvarname)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Txtoutput)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Txtexpression)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormFooterExpression"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Page Footer Expression"
        CType(Me.Txtexpression, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Txtoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txtvarname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Txtexpression As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Txtoutput As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Txtvarname As FastColoredTextBoxNS.FastColoredTextBox
End Class
