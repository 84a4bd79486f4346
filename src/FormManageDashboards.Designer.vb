<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormManageDashboards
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
        Me.LabelName = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.LabelRoles = New System.Windows.Forms.Label()
        Me.CheckedListBoxRoles = New System.Windows.Forms.CheckedListBox()
        Me.LabelLinkedPage = New System.Windows.Forms.Label()
        Me.ComboBoxLinkedPage = New System.Windows.Forms.ComboBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Location = New System.Drawing.Point(12, 12)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(98, 15)
        Me.LabelName.TabIndex = 0
        Me.LabelName.Text = "Dashboard Name"
        '
        'TextBoxName
        '
        Me.TextBoxName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxName.Location = New System.Drawing.Point(12, 32)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(340, 23)
        Me.TextBoxName.TabIndex = 1
        '
        'LabelRoles
        '
        Me.LabelRoles.AutoSize = True
        Me.LabelRoles.Location = New System.Drawing.Point(12, 66)
        Me.LabelRoles.Name = "LabelRoles"
        Me.LabelRoles.Size = New System.Drawing.Size(122, 15)
        Me.LabelRoles.TabIndex = 2
        Me.LabelRoles.Text = "User Roles of the Page"
        '
        'CheckedListBoxRoles
        '
        Me.CheckedListBoxRoles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBoxRoles.CheckOnClick = True
        Me.CheckedListBoxRoles.FormattingEnabled = True
        Me.CheckedListBoxRoles.Location = New System.Drawing.Point(12, 86)
        Me.CheckedListBoxRoles.Name = "CheckedListBoxRoles"
        Me.CheckedListBoxRoles.Size = New System.Drawing.Size(340, 130)
        Me.CheckedListBoxRoles.TabIndex = 3
        '
        'LabelLinkedPage
        '
        Me.LabelLinkedPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLinkedPage.AutoSize = True
        Me.LabelLinkedPage.Location = New System.Drawing.Point(12, 226)
        Me.LabelLinkedPage.Name = "LabelLinkedPage"
        Me.LabelLinkedPage.Size = New System.Drawing.Size(71, 15)
        Me.LabelLinkedPage.TabIndex = 4
        Me.LabelLinkedPage.Text = "Linked Page"
        '
        'ComboBoxLinkedPage
        '
        Me.ComboBoxLinkedPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxLinkedPage.FormattingEnabled = True
        Me.ComboBoxLinkedPage.Location = New System.Drawing.Point(12, 246)
        Me.ComboBoxLinkedPage.Name = "ComboBoxLinkedPage"
        Me.ComboBoxLinkedPage.Size = New System.Drawing.Size(340, 23)
        Me.ComboBoxLinkedPage.TabIndex = 5
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(166, 284)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(90, 30)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "Okay"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(262, 284)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 30)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormManageDashboards
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(364, 326)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.LabelRoles)
        Me.Controls.Add(Me.CheckedListBoxRoles)
        Me.Controls.Add(Me.LabelLinkedPage)
        Me.Controls.Add(Me.ComboBoxLinkedPage)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormManageDashboards"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dashboard Page"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents LabelRoles As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxRoles As System.Windows.Forms.CheckedListBox
    Friend WithEvents LabelLinkedPage As System.Windows.Forms.Label
    Friend WithEvents ComboBoxLinkedPage As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
