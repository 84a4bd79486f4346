<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormPublishCompleted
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
        Me.LabelPath = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonOpenFolder = New System.Windows.Forms.Button()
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
        Me.LabelTitle.Size = New System.Drawing.Size(500, 50)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Project Publish Completed"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPath
        '
        Me.LabelPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelPath.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelPath.Location = New System.Drawing.Point(0, 50)
        Me.LabelPath.Name = "LabelPath"
        Me.LabelPath.Padding = New System.Windows.Forms.Padding(18, 5, 18, 5)
        Me.LabelPath.Size = New System.Drawing.Size(500, 80)
        Me.LabelPath.TabIndex = 1
        Me.LabelPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.ButtonClose)
        Me.Panel2.Controls.Add(Me.ButtonOpenFolder)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(500, 50)
        Me.Panel2.TabIndex = 2
        '
        'ButtonClose
        '
        Me.ButtonClose.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonClose.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonClose.Location = New System.Drawing.Point(5, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(90, 40)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonOpenFolder
        '
        Me.ButtonOpenFolder.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonOpenFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonOpenFolder.Location = New System.Drawing.Point(315, 5)
        Me.ButtonOpenFolder.Name = "ButtonOpenFolder"
        Me.ButtonOpenFolder.Size = New System.Drawing.Size(180, 40)
        Me.ButtonOpenFolder.TabIndex = 0
        Me.ButtonOpenFolder.Text = "Open Project Folder"
        Me.ButtonOpenFolder.UseVisualStyleBackColor = True
        '
        'FormPublishCompleted
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(500, 180)
        Me.Controls.Add(Me.LabelPath)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPublishCompleted"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Publish Completed"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelTitle As Label
    Friend WithEvents LabelPath As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonClose As Button
    Friend WithEvents ButtonOpenFolder As Button
End Class
