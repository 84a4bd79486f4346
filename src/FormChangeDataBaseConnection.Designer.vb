<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormChangeDataBaseConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChangeDataBaseConnection))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BoxDB = New System.Windows.Forms.GroupBox()
        Me.TxtDatabaseName = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtDbPaasword = New System.Windows.Forms.TextBox()
        Me.TxtDbUsername = New System.Windows.Forms.TextBox()
        Me.TxtDBServer = New System.Windows.Forms.TextBox()
        Me.BoxSqlite = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtSqliteFile = New System.Windows.Forms.TextBox()
        Me.Panel2.SuspendLayout()
        Me.BoxDB.SuspendLayout()
        Me.BoxSqlite.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(583, 55)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Role Base Access Control"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 278)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(583, 54)
        Me.Panel2.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(499, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 44)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Okay"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BoxDB
        '
        Me.BoxDB.Controls.Add(Me.TxtDatabaseName)
        Me.BoxDB.Controls.Add(Me.LinkLabel2)
        Me.BoxDB.Controls.Add(Me.Label10)
        Me.BoxDB.Controls.Add(Me.TxtPort)
        Me.BoxDB.Controls.Add(Me.Label9)
        Me.BoxDB.Controls.Add(Me.Label8)
        Me.BoxDB.Controls.Add(Me.Label7)
        Me.BoxDB.Controls.Add(Me.Label6)
        Me.BoxDB.Controls.Add(Me.TxtDbPaasword)
        Me.BoxDB.Controls.Add(Me.TxtDbUsername)
        Me.BoxDB.Controls.Add(Me.TxtDBServer)
        Me.BoxDB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxDB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxDB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BoxDB.Location = New System.Drawing.Point(0, 55)
        Me.BoxDB.Name = "BoxDB"
        Me.BoxDB.Size = New System.Drawing.Size(583, 277)
        Me.BoxDB.TabIndex = 11
        Me.BoxDB.TabStop = False
        Me.BoxDB.Text = "Database Server Configuration"
        '
        'TxtDatabaseName
        '
        Me.TxtDatabaseName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtDatabaseName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TxtDatabaseName.FormattingEnabled = True
        Me.TxtDatabaseName.IntegralHeight = False
        Me.TxtDatabaseName.Location = New System.Drawing.Point(175, 164)
        Me.TxtDatabaseName.Name = "TxtDatabaseName"
        Me.TxtDatabaseName.Size = New System.Drawing.Size(361, 28)
        Me.TxtDatabaseName.TabIndex = 19
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(411, 20)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 19)
        Me.LinkLabel2.TabIndex = 18
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "If Different"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(366, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 20)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Port"
        '
        'TxtPort
        '
        Me.TxtPort.Location = New System.Drawing.Point(415, 42)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(121, 27)
        Me.TxtPort.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(17, 164)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 20)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Database"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(17, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 20)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Password"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(17, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "User"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(17, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Server"
        '
        'TxtDbPaasword
        '
        Me.TxtDbPaasword.Location = New System.Drawing.Point(175, 125)
        Me.TxtDbPaasword.Name = "TxtDbPaasword"
        Me.TxtDbPaasword.Size = New System.Drawing.Size(361, 27)
        Me.TxtDbPaasword.TabIndex = 9
        '
        'TxtDbUsername
        '
        Me.TxtDbUsername.Location = New System.Drawing.Point(175, 82)
        Me.TxtDbUsername.Name = "TxtDbUsername"
        Me.TxtDbUsername.Size = New System.Drawing.Size(361, 27)
        Me.TxtDbUsername.TabIndex = 8
        Me.TxtDbUsername.Text = "root"
        '
        'TxtDBServer
        '
        Me.TxtDBServer.Location = New System.Drawing.Point(175, 42)
        Me.TxtDBServer.Name = "TxtDBServer"
        Me.TxtDBServer.Size = New System.Drawing.Size(185, 27)
        Me.TxtDBServer.TabIndex = 7
        Me.TxtDBServer.Text = "localhost"
        '
        'BoxSqlite
        '
        Me.BoxSqlite.Controls.Add(Me.Label15)
        Me.BoxSqlite.Controls.Add(Me.Label13)
        Me.BoxSqlite.Controls.Add(Me.Button5)
        Me.BoxSqlite.Controls.Add(Me.Label20)
        Me.BoxSqlite.Controls.Add(Me.TxtSqliteFile)
        Me.BoxSqlite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxSqlite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BoxSqlite.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxSqlite.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BoxSqlite.Location = New System.Drawing.Point(0, 55)
        Me.BoxSqlite.Name = "BoxSqlite"
        Me.BoxSqlite.Size = New System.Drawing.Size(583, 223)
        Me.BoxSqlite.TabIndex = 12
        Me.BoxSqlite.TabStop = False
        Me.BoxSqlite.Text = "Database Server Configuration"
        Me.BoxSqlite.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(24, 103)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 19)
        Me.Label15.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.Label13.Location = New System.Drawing.Point(308, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 19)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Select Sqlite Database File"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button5.Location = New System.Drawing.Point(499, 69)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(58, 30)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label20.Location = New System.Drawing.Point(24, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 20)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Sqlite Database"
        '
        'TxtSqliteFile
        '
        Me.TxtSqliteFile.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSqliteFile.Location = New System.Drawing.Point(28, 69)
        Me.TxtSqliteFile.Name = "TxtSqliteFile"
        Me.TxtSqliteFile.Size = New System.Drawing.Size(464, 27)
        Me.TxtSqliteFile.TabIndex = 7
        '
        'FormChangeDataBaseConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(583, 332)
        Me.Controls.Add(Me.BoxSqlite)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BoxDB)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormChangeDataBaseConnection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Database Connection"
        Me.Panel2.ResumeLayout(False)
        Me.BoxDB.ResumeLayout(False)
        Me.BoxDB.PerformLayout()
        Me.BoxSqlite.ResumeLayout(False)
        Me.BoxSqlite.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents BoxDB As GroupBox
    Friend WithEvents TxtDatabaseName As ComboBox
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtPort As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtDbPaasword As TextBox
    Friend WithEvents TxtDbUsername As TextBox
    Friend WithEvents TxtDBServer As TextBox
    Friend WithEvents BoxSqlite As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtSqliteFile As TextBox
End Class
