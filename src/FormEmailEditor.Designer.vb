<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEmailEditor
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFromName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSMTPHost = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSMTPPort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSMTPUsername = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSMTPPassword = New System.Windows.Forms.TextBox()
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sender Name"
        Me.Label1.Name = "Label1"
        '
        'TxtFromName
        '
        Me.TxtFromName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFromName.Location = New System.Drawing.Point(170, 16)
        Me.TxtFromName.Size = New System.Drawing.Size(300, 27)
        Me.TxtFromName.TabIndex = 1
        Me.TxtFromName.Name = "TxtFromName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 55)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sender Email"
        Me.Label2.Name = "Label2"
        '
        'TxtEmail
        '
        Me.TxtEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtEmail.Location = New System.Drawing.Point(170, 52)
        Me.TxtEmail.Size = New System.Drawing.Size(300, 27)
        Me.TxtEmail.TabIndex = 3
        Me.TxtEmail.Name = "TxtEmail"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 91)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "SMTP Host Server"
        Me.Label3.Name = "Label3"
        '
        'TxtSMTPHost
        '
        Me.TxtSMTPHost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSMTPHost.Location = New System.Drawing.Point(170, 88)
        Me.TxtSMTPHost.Size = New System.Drawing.Size(300, 27)
        Me.TxtSMTPHost.TabIndex = 5
        Me.TxtSMTPHost.Name = "TxtSMTPHost"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 127)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "SMTP Server Port"
        Me.Label4.Name = "Label4"
        '
        'TxtSMTPPort
        '
        Me.TxtSMTPPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSMTPPort.Location = New System.Drawing.Point(170, 124)
        Me.TxtSMTPPort.Size = New System.Drawing.Size(300, 27)
        Me.TxtSMTPPort.TabIndex = 7
        Me.TxtSMTPPort.Name = "TxtSMTPPort"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 163)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "SMTP Username"
        Me.Label5.Name = "Label5"
        '
        'TxtSMTPUsername
        '
        Me.TxtSMTPUsername.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSMTPUsername.Location = New System.Drawing.Point(170, 160)
        Me.TxtSMTPUsername.Size = New System.Drawing.Size(300, 27)
        Me.TxtSMTPUsername.TabIndex = 9
        Me.TxtSMTPUsername.Name = "TxtSMTPUsername"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 199)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "SMTP Password"
        Me.Label6.Name = "Label6"
        '
        'TxtSMTPPassword
        '
        Me.TxtSMTPPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSMTPPassword.Location = New System.Drawing.Point(170, 196)
        Me.TxtSMTPPassword.Size = New System.Drawing.Size(300, 27)
        Me.TxtSMTPPassword.TabIndex = 11
        Me.TxtSMTPPassword.UseSystemPasswordChar = True
        Me.TxtSMTPPassword.Name = "TxtSMTPPassword"
        '
        'FormEmailEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(490, 292)
        Me.Controls.Add(Me.TxtSMTPPassword)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtSMTPUsername)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtSMTPPort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtSMTPHost)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFromName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.ButtonCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEmailEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Settings"
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFromName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPHost As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPPassword As System.Windows.Forms.TextBox
End Class
