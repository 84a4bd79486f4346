<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMailSendAction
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
        Me.CheckSendMail = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboReceipientEmail = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMailTitle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtMailBody = New System.Windows.Forms.TextBox()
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
        'CheckSendMail
        '
        Me.CheckSendMail.AutoSize = True
        Me.CheckSendMail.Location = New System.Drawing.Point(14, 16)
        Me.CheckSendMail.TabIndex = 0
        Me.CheckSendMail.Text = "Send a mail after the action"
        Me.CheckSendMail.UseVisualStyleBackColor = True
        Me.CheckSendMail.Name = "CheckSendMail"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 53)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Receipient Email"
        Me.Label1.Name = "Label1"
        '
        'ComboReceipientEmail
        '
        Me.ComboReceipientEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboReceipientEmail.Location = New System.Drawing.Point(170, 50)
        Me.ComboReceipientEmail.Size = New System.Drawing.Size(390, 27)
        Me.ComboReceipientEmail.TabIndex = 2
        Me.ComboReceipientEmail.FormattingEnabled = True
        Me.ComboReceipientEmail.Items.AddRange(New Object() {"DEFAULT_EMAIL"})
        Me.ComboReceipientEmail.Name = "ComboReceipientEmail"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 89)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Mail Title"
        Me.Label2.Name = "Label2"
        '
        'TxtMailTitle
        '
        Me.TxtMailTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMailTitle.Location = New System.Drawing.Point(170, 86)
        Me.TxtMailTitle.Size = New System.Drawing.Size(390, 27)
        Me.TxtMailTitle.TabIndex = 4
        Me.TxtMailTitle.Name = "TxtMailTitle"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 125)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Mail Body"
        Me.Label3.Name = "Label3"
        '
        'TxtMailBody
        '
        Me.TxtMailBody.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMailBody.Location = New System.Drawing.Point(170, 122)
        Me.TxtMailBody.Multiline = True
        Me.TxtMailBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtMailBody.Size = New System.Drawing.Size(390, 180)
        Me.TxtMailBody.TabIndex = 6
        Me.TxtMailBody.Name = "TxtMailBody"
        '
        'FormMailSendAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(580, 372)
        Me.Controls.Add(Me.TxtMailBody)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtMailTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboReceipientEmail)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckSendMail)
        Me.Controls.Add(Me.PanelButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.ButtonCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMailSendAction"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mail Action Settings"
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckSendMail As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboReceipientEmail As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMailTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtMailBody As System.Windows.Forms.TextBox
End Class
