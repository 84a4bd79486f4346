<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRecordDeleteSettings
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
        Me.RadioDeleteRecord = New System.Windows.Forms.RadioButton()
        Me.RadioUpdateField = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboUpdateFieldname = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtUpdateFieldValue = New System.Windows.Forms.TextBox()
        Me.PanelButtons.SuspendLayout()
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
        'RadioDeleteRecord
        '
        Me.RadioDeleteRecord.AutoSize = True
        Me.RadioDeleteRecord.Checked = True
        Me.RadioDeleteRecord.Location = New System.Drawing.Point(14, 16)
        Me.RadioDeleteRecord.TabIndex = 0
        Me.RadioDeleteRecord.TabStop = True
        Me.RadioDeleteRecord.Text = "Delete the record from the table"
        Me.RadioDeleteRecord.UseVisualStyleBackColor = True
        Me.RadioDeleteRecord.Name = "RadioDeleteRecord"
        '
        'RadioUpdateField
        '
        Me.RadioUpdateField.AutoSize = True
        Me.RadioUpdateField.Location = New System.Drawing.Point(14, 46)
        Me.RadioUpdateField.TabIndex = 1
        Me.RadioUpdateField.Text = "Keep the record and update a field instead (soft delete)"
        Me.RadioUpdateField.UseVisualStyleBackColor = True
        Me.RadioUpdateField.Name = "RadioUpdateField"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 85)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Field to update"
        Me.Label1.Name = "Label1"
        '
        'ComboUpdateFieldname
        '
        Me.ComboUpdateFieldname.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboUpdateFieldname.Location = New System.Drawing.Point(170, 82)
        Me.ComboUpdateFieldname.Size = New System.Drawing.Size(290, 27)
        Me.ComboUpdateFieldname.TabIndex = 3
        Me.ComboUpdateFieldname.FormattingEnabled = True
        Me.ComboUpdateFieldname.Name = "ComboUpdateFieldname"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 121)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Value to set"
        Me.Label2.Name = "Label2"
        '
        'TxtUpdateFieldValue
        '
        Me.TxtUpdateFieldValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtUpdateFieldValue.Location = New System.Drawing.Point(170, 118)
        Me.TxtUpdateFieldValue.Size = New System.Drawing.Size(290, 27)
        Me.TxtUpdateFieldValue.TabIndex = 5
        Me.TxtUpdateFieldValue.Name = "TxtUpdateFieldValue"
        '
        'FormRecordDeleteSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 214)
        Me.Controls.Add(Me.TxtUpdateFieldValue)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboUpdateFieldname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioUpdateField)
        Me.Controls.Add(Me.RadioDeleteRecord)
        Me.Controls.Add(Me.PanelButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.ButtonCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRecordDeleteSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Record Delete Settings"
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents RadioDeleteRecord As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUpdateField As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboUpdateFieldname As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtUpdateFieldValue As System.Windows.Forms.TextBox
End Class
