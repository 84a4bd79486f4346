<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTrialExpired
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ButtonContinue = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Padding = New System.Windows.Forms.Padding(18, 0, 0, 0)
        Me.LabelTitle.Size = New System.Drawing.Size(480, 50)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Trial Version"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMessage
        '
        Me.LabelMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelMessage.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LabelMessage.Location = New System.Drawing.Point(0, 50)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Padding = New System.Windows.Forms.Padding(18, 10, 18, 10)
        Me.LabelMessage.Size = New System.Drawing.Size(480, 130)
        Me.LabelMessage.TabIndex = 1
        Me.LabelMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.ButtonExit)
        Me.Panel2.Controls.Add(Me.ButtonContinue)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 180)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(480, 50)
        Me.Panel2.TabIndex = 2
        '
        'ButtonExit
        '
        Me.ButtonExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonExit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonExit.Location = New System.Drawing.Point(5, 5)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(100, 40)
        Me.ButtonExit.TabIndex = 1
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonContinue
        '
        Me.ButtonContinue.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonContinue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonContinue.Image = Global.EvvaNex.My.Resources.Resources.ok_24
        Me.ButtonContinue.Location = New System.Drawing.Point(315, 5)
        Me.ButtonContinue.Name = "ButtonContinue"
        Me.ButtonContinue.Size = New System.Drawing.Size(160, 40)
        Me.ButtonContinue.TabIndex = 0
        Me.ButtonContinue.Text = "Continue Trial"
        Me.ButtonContinue.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonContinue.UseVisualStyleBackColor = True
        '
        'FormTrialExpired
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(480, 230)
        Me.Controls.Add(Me.LabelMessage)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTrialExpired"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trial Version"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelTitle As Label
    Friend WithEvents LabelMessage As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonExit As Button
    Friend WithEvents ButtonContinue As Button
End Class
