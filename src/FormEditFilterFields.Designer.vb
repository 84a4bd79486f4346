<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditFilterFields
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
        Me.PanelButtons = New System.Windows.Forms.Panel()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.PanelFields = New System.Windows.Forms.Panel()
        Me.LabelFields = New System.Windows.Forms.Label()
        Me.ButtonInsertField = New System.Windows.Forms.Button()
        Me.FieldsListBox = New System.Windows.Forms.ListBox()
        Me.ClauseTextBox = New System.Windows.Forms.TextBox()
        Me.PanelButtons.SuspendLayout()
        Me.PanelFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.ButtonCancel)
        Me.PanelButtons.Controls.Add(Me.ButtonOk)
        Me.PanelButtons.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtons.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelButtons.Size = New System.Drawing.Size(100, 48)
        Me.PanelButtons.TabIndex = 90
        Me.PanelButtons.Name = "PanelButtons"
        '
        'ButtonOk
        '
        Me.ButtonOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonOk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonOk.Size = New System.Drawing.Size(100, 38)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "Okay"
        Me.ButtonOk.UseVisualStyleBackColor = True
        Me.ButtonOk.Name = "ButtonOk"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 38)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Close"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'LabelTitle
        '
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.Padding = New System.Windows.Forms.Padding(5)
        Me.LabelTitle.Size = New System.Drawing.Size(700, 32)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Sql Where statement of the list page, e.g. status='active' (double-click a field to insert it)"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelTitle.Name = "LabelTitle"
        '
        'PanelFields
        '
        Me.PanelFields.Controls.Add(Me.FieldsListBox)
        Me.PanelFields.Controls.Add(Me.ButtonInsertField)
        Me.PanelFields.Controls.Add(Me.LabelFields)
        Me.PanelFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelFields.Location = New System.Drawing.Point(0, 32)
        Me.PanelFields.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelFields.Size = New System.Drawing.Size(220, 300)
        Me.PanelFields.TabIndex = 1
        Me.PanelFields.Name = "PanelFields"
        '
        'LabelFields
        '
        Me.LabelFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelFields.Size = New System.Drawing.Size(210, 24)
        Me.LabelFields.TabIndex = 0
        Me.LabelFields.Text = "Fields"
        Me.LabelFields.Name = "LabelFields"
        '
        'ButtonInsertField
        '
        Me.ButtonInsertField.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonInsertField.Size = New System.Drawing.Size(210, 32)
        Me.ButtonInsertField.TabIndex = 2
        Me.ButtonInsertField.Text = "Insert Field"
        Me.ButtonInsertField.UseVisualStyleBackColor = True
        Me.ButtonInsertField.Name = "ButtonInsertField"
        '
        'FieldsListBox
        '
        Me.FieldsListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsListBox.FormattingEnabled = True
        Me.FieldsListBox.IntegralHeight = False
        Me.FieldsListBox.Size = New System.Drawing.Size(210, 240)
        Me.FieldsListBox.TabIndex = 1
        Me.FieldsListBox.Name = "FieldsListBox"
        '
        'ClauseTextBox
        '
        Me.ClauseTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClauseTextBox.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.ClauseTextBox.Multiline = True
        Me.ClauseTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ClauseTextBox.Size = New System.Drawing.Size(480, 300)
        Me.ClauseTextBox.TabIndex = 2
        Me.ClauseTextBox.Name = "ClauseTextBox"
        '
        'FormEditFilterFields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(700, 380)
        Me.Controls.Add(Me.ClauseTextBox)
        Me.Controls.Add(Me.PanelFields)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.PanelButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.ButtonCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditFilterFields"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Where"
        Me.PanelFields.ResumeLayout(False)
        Me.PanelFields.PerformLayout()
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents PanelFields As System.Windows.Forms.Panel
    Friend WithEvents LabelFields As System.Windows.Forms.Label
    Friend WithEvents ButtonInsertField As System.Windows.Forms.Button
    Friend WithEvents FieldsListBox As System.Windows.Forms.ListBox
    Friend WithEvents ClauseTextBox As System.Windows.Forms.TextBox
End Class
