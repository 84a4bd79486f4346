<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormSqlEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.sqleditor_fctb = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.LabelSql = New System.Windows.Forms.Label()
        Me.SqlParamEditor = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.LabelParams = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.sqleditor_fctb)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelSql)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SqlParamEditor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelParams)
        Me.SplitContainer1.Size = New System.Drawing.Size(600, 340)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 0
        '
        'LabelSql
        '
        Me.LabelSql.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSql.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelSql.Location = New System.Drawing.Point(0, 0)
        Me.LabelSql.Name = "LabelSql"
        Me.LabelSql.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.LabelSql.Size = New System.Drawing.Size(600, 24)
        Me.LabelSql.TabIndex = 0
        Me.LabelSql.Text = "SQL Query"
        Me.LabelSql.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sqleditor_fctb
        '
        Me.sqleditor_fctb.AutoCompleteBrackets = True
        Me.sqleditor_fctb.CommentPrefix = "--"
        Me.sqleditor_fctb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sqleditor_fctb.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.sqleditor_fctb.Language = FastColoredTextBoxNS.Language.SQL
        Me.sqleditor_fctb.LeftBracket = Global.Microsoft.VisualBasic.ChrW(40)
        Me.sqleditor_fctb.RightBracket = Global.Microsoft.VisualBasic.ChrW(41)
        Me.sqleditor_fctb.Location = New System.Drawing.Point(0, 24)
        Me.sqleditor_fctb.Name = "sqleditor_fctb"
        Me.sqleditor_fctb.Size = New System.Drawing.Size(600, 196)
        Me.sqleditor_fctb.TabIndex = 1
        Me.sqleditor_fctb.WordWrap = True
        '
        'LabelParams
        '
        Me.LabelParams.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelParams.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelParams.Location = New System.Drawing.Point(0, 0)
        Me.LabelParams.Name = "LabelParams"
        Me.LabelParams.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.LabelParams.Size = New System.Drawing.Size(600, 24)
        Me.LabelParams.TabIndex = 0
        Me.LabelParams.Text = "Query Parameters"
        Me.LabelParams.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SqlParamEditor
        '
        Me.SqlParamEditor.AutoCompleteBrackets = True
        Me.SqlParamEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SqlParamEditor.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.SqlParamEditor.Language = FastColoredTextBoxNS.Language.PHP
        Me.SqlParamEditor.Location = New System.Drawing.Point(0, 24)
        Me.SqlParamEditor.Name = "SqlParamEditor"
        Me.SqlParamEditor.Size = New System.Drawing.Size(600, 92)
        Me.SqlParamEditor.TabIndex = 1
        Me.SqlParamEditor.WordWrap = True
        '
        'FormSqlEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FormSqlEditor"
        Me.Size = New System.Drawing.Size(600, 340)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents LabelSql As Label
    Friend WithEvents LabelParams As Label
    Public WithEvents sqleditor_fctb As FastColoredTextBoxNS.FastColoredTextBox
    Public WithEvents SqlParamEditor As FastColoredTextBoxNS.FastColoredTextBox
End Class
