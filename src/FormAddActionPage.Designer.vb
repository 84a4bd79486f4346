<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddActionPage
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
        Me.LabelTable = New System.Windows.Forms.Label()
        Me.LabelPageName = New System.Windows.Forms.Label()
        Me.TextBoxPageName = New System.Windows.Forms.TextBox()
        Me.LabelPageType = New System.Windows.Forms.Label()
        Me.ComboBoxPageType = New System.Windows.Forms.ComboBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelTable
        '
        Me.LabelTable.AutoSize = True
        Me.LabelTable.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTable.Location = New System.Drawing.Point(12, 12)
        Me.LabelTable.Name = "LabelTable"
        Me.LabelTable.Size = New System.Drawing.Size(38, 15)
        Me.LabelTable.TabIndex = 0
        Me.LabelTable.Text = "Table"
        '
        'LabelPageName
        '
        Me.LabelPageName.AutoSize = True
        Me.LabelPageName.Location = New System.Drawing.Point(12, 40)
        Me.LabelPageName.Name = "LabelPageName"
        Me.LabelPageName.Size = New System.Drawing.Size(68, 15)
        Me.LabelPageName.TabIndex = 1
        Me.LabelPageName.Text = "Page Name"
        '
        'TextBoxPageName
        '
        Me.TextBoxPageName.Location = New System.Drawing.Point(100, 37)
        Me.TextBoxPageName.Name = "TextBoxPageName"
        Me.TextBoxPageName.Size = New System.Drawing.Size(220, 23)
        Me.TextBoxPageName.TabIndex = 2
        '
        'LabelPageType
        '
        Me.LabelPageType.AutoSize = True
        Me.LabelPageType.Location = New System.Drawing.Point(12, 74)
        Me.LabelPageType.Name = "LabelPageType"
        Me.LabelPageType.Size = New System.Drawing.Size(61, 15)
        Me.LabelPageType.TabIndex = 3
        Me.LabelPageType.Text = "Page Type"
        '
        'ComboBoxPageType
        '
        Me.ComboBoxPageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPageType.FormattingEnabled = True
        Me.ComboBoxPageType.Items.AddRange(New Object() {"list", "view", "add", "edit", "delete", "custom"})
        Me.ComboBoxPageType.Location = New System.Drawing.Point(100, 71)
        Me.ComboBoxPageType.Name = "ComboBoxPageType"
        Me.ComboBoxPageType.Size = New System.Drawing.Size(220, 23)
        Me.ComboBoxPageType.TabIndex = 4
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(134, 110)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(90, 30)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "Okay"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(230, 110)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 30)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormAddActionPage
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(334, 152)
        Me.Controls.Add(Me.LabelTable)
        Me.Controls.Add(Me.LabelPageName)
        Me.Controls.Add(Me.TextBoxPageName)
        Me.Controls.Add(Me.LabelPageType)
        Me.Controls.Add(Me.ComboBoxPageType)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAddActionPage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Page"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelTable As System.Windows.Forms.Label
    Friend WithEvents LabelPageName As System.Windows.Forms.Label
    Friend WithEvents TextBoxPageName As System.Windows.Forms.TextBox
    Friend WithEvents LabelPageType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPageType As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
