<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomFieldExpression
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
        Me.LabelFieldName = New System.Windows.Forms.Label()
        Me.TextBoxFieldName = New System.Windows.Forms.TextBox()
        Me.LabelExpression = New System.Windows.Forms.Label()
        Me.TextBoxExpression = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelFieldName
        '
        Me.LabelFieldName.AutoSize = True
        Me.LabelFieldName.Location = New System.Drawing.Point(12, 12)
        Me.LabelFieldName.Name = "LabelFieldName"
        Me.LabelFieldName.Size = New System.Drawing.Size(131, 15)
        Me.LabelFieldName.TabIndex = 0
        Me.LabelFieldName.Text = "Field Name (SQL alias)"
        '
        'TextBoxFieldName
        '
        Me.TextBoxFieldName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFieldName.Location = New System.Drawing.Point(12, 32)
        Me.TextBoxFieldName.Name = "TextBoxFieldName"
        Me.TextBoxFieldName.Size = New System.Drawing.Size(420, 23)
        Me.TextBoxFieldName.TabIndex = 1
        '
        'LabelExpression
        '
        Me.LabelExpression.AutoSize = True
        Me.LabelExpression.Location = New System.Drawing.Point(12, 66)
        Me.LabelExpression.Name = "LabelExpression"
        Me.LabelExpression.Size = New System.Drawing.Size(215, 15)
        Me.LabelExpression.TabIndex = 2
        Me.LabelExpression.Text = "Field Expression (e.g. amount * 1.2)"
        '
        'TextBoxExpression
        '
        Me.TextBoxExpression.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxExpression.Font = New System.Drawing.Font("Consolas", 10.0!)
        Me.TextBoxExpression.Location = New System.Drawing.Point(12, 86)
        Me.TextBoxExpression.Multiline = True
        Me.TextBoxExpression.Name = "TextBoxExpression"
        Me.TextBoxExpression.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxExpression.Size = New System.Drawing.Size(420, 110)
        Me.TextBoxExpression.TabIndex = 3
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(246, 208)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(90, 30)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "Okay"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(342, 208)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 30)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormCustomFieldExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(444, 250)
        Me.Controls.Add(Me.LabelFieldName)
        Me.Controls.Add(Me.TextBoxFieldName)
        Me.Controls.Add(Me.LabelExpression)
        Me.Controls.Add(Me.TextBoxExpression)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCustomFieldExpression"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Field Expression"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelFieldName As System.Windows.Forms.Label
    Friend WithEvents TextBoxFieldName As System.Windows.Forms.TextBox
    Friend WithEvents LabelExpression As System.Windows.Forms.Label
    Friend WithEvents TextBoxExpression As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
