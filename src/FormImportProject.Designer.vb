<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormImportProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImportProject))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabelSiteSample = New System.Windows.Forms.Label()
        Me.TxtSiteAddr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtProjectLocation = New System.Windows.Forms.TextBox()
        Me.TxtProjectName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonImportProject = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BoxDB = New System.Windows.Forms.GroupBox()
        Me.BoxSqlite = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtSqliteFile = New System.Windows.Forms.TextBox()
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
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.BoxDB.SuspendLayout()
        Me.BoxSqlite.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.LabelSiteSample)
        Me.GroupBox1.Controls.Add(Me.TxtSiteAddr)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtProjectLocation)
        Me.GroupBox1.Controls.Add(Me.TxtProjectName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(626, 240)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Project Information"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(145, 149)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(29, 26)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(145, 87)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(29, 26)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.Label11.Location = New System.Drawing.Point(176, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(285, 19)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Example : C:\xampp\htdocs\projectname"
        '
        'LabelSiteSample
        '
        Me.LabelSiteSample.AutoSize = True
        Me.LabelSiteSample.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSiteSample.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.LabelSiteSample.Location = New System.Drawing.Point(176, 179)
        Me.LabelSiteSample.Name = "LabelSiteSample"
        Me.LabelSiteSample.Size = New System.Drawing.Size(202, 20)
        Me.LabelSiteSample.TabIndex = 9
        Me.LabelSiteSample.Text = "http://localhost/projectdir/"
        '
        'TxtSiteAddr
        '
        Me.TxtSiteAddr.Location = New System.Drawing.Point(180, 149)
        Me.TxtSiteAddr.Name = "TxtSiteAddr"
        Me.TxtSiteAddr.Size = New System.Drawing.Size(429, 27)
        Me.TxtSiteAddr.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(17, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Site Address"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(561, 88)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(48, 26)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(17, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Project Location"
        '
        'TxtProjectLocation
        '
        Me.TxtProjectLocation.Location = New System.Drawing.Point(180, 87)
        Me.TxtProjectLocation.Name = "TxtProjectLocation"
        Me.TxtProjectLocation.Size = New System.Drawing.Size(375, 27)
        Me.TxtProjectLocation.TabIndex = 2
        '
        'TxtProjectName
        '
        Me.TxtProjectName.Location = New System.Drawing.Point(180, 34)
        Me.TxtProjectName.Name = "TxtProjectName"
        Me.TxtProjectName.Size = New System.Drawing.Size(429, 27)
        Me.TxtProjectName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(17, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Project Name"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.ButtonImportProject)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 609)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(666, 67)
        Me.Panel2.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button1.Location = New System.Drawing.Point(10, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 47)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonImportProject
        '
        Me.ButtonImportProject.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonImportProject.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonImportProject.Image = My.Resources.Resources.ok_24
        Me.ButtonImportProject.Location = New System.Drawing.Point(483, 10)
        Me.ButtonImportProject.Name = "ButtonImportProject"
        Me.ButtonImportProject.Size = New System.Drawing.Size(173, 47)
        Me.ButtonImportProject.TabIndex = 1
        Me.ButtonImportProject.Text = "Import Project"
        Me.ButtonImportProject.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ButtonImportProject.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(666, 65)
        Me.Panel1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(78, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(588, 65)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Import EvvaNex Project"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox3.Image = My.Resources.Resources.documents_folder_48
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(78, 65)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.BoxDB)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 65)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel3.Size = New System.Drawing.Size(666, 544)
        Me.Panel3.TabIndex = 6
        '
        'BoxDB
        '
        Me.BoxDB.Controls.Add(Me.BoxSqlite)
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
        Me.BoxDB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BoxDB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxDB.ForeColor = System.Drawing.Color.Black
        Me.BoxDB.Location = New System.Drawing.Point(20, 260)
        Me.BoxDB.Name = "BoxDB"
        Me.BoxDB.Size = New System.Drawing.Size(626, 264)
        Me.BoxDB.TabIndex = 4
        Me.BoxDB.TabStop = False
        Me.BoxDB.Text = "Database Server Configuration"
        '
        'BoxSqlite
        '
        Me.BoxSqlite.Controls.Add(Me.Label16)
        Me.BoxSqlite.Controls.Add(Me.Label15)
        Me.BoxSqlite.Controls.Add(Me.Label13)
        Me.BoxSqlite.Controls.Add(Me.Button5)
        Me.BoxSqlite.Controls.Add(Me.Label20)
        Me.BoxSqlite.Controls.Add(Me.TxtSqliteFile)
        Me.BoxSqlite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BoxSqlite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BoxSqlite.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxSqlite.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.BoxSqlite.Location = New System.Drawing.Point(3, 115)
        Me.BoxSqlite.Name = "BoxSqlite"
        Me.BoxSqlite.Size = New System.Drawing.Size(620, 146)
        Me.BoxSqlite.TabIndex = 23
        Me.BoxSqlite.TabStop = False
        Me.BoxSqlite.Text = "Database Server Configuration"
        Me.BoxSqlite.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(28, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(231, 19)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Enter DB name to create new one"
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
        Me.Label13.Location = New System.Drawing.Point(147, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(310, 19)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Enter new DB name OR Select existing DB file"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button5.Location = New System.Drawing.Point(472, 69)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(58, 33)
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
        Me.TxtSqliteFile.Size = New System.Drawing.Size(434, 27)
        Me.TxtSqliteFile.TabIndex = 7
        '
        'TxtDatabaseName
        '
        Me.TxtDatabaseName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtDatabaseName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TxtDatabaseName.FormattingEnabled = True
        Me.TxtDatabaseName.IntegralHeight = False
        Me.TxtDatabaseName.Location = New System.Drawing.Point(175, 164)
        Me.TxtDatabaseName.Name = "TxtDatabaseName"
        Me.TxtDatabaseName.Size = New System.Drawing.Size(434, 28)
        Me.TxtDatabaseName.TabIndex = 19
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(484, 19)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(81, 19)
        Me.LinkLabel2.TabIndex = 18
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "If Different"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(443, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 20)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Port"
        '
        'TxtPort
        '
        Me.TxtPort.Location = New System.Drawing.Point(488, 41)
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
        Me.Label8.ForeColor = System.Drawing.Color.Black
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
        Me.Label7.ForeColor = System.Drawing.Color.Black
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
        Me.Label6.ForeColor = System.Drawing.Color.Black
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
        Me.TxtDbPaasword.Size = New System.Drawing.Size(434, 27)
        Me.TxtDbPaasword.TabIndex = 9
        '
        'TxtDbUsername
        '
        Me.TxtDbUsername.Location = New System.Drawing.Point(175, 82)
        Me.TxtDbUsername.Name = "TxtDbUsername"
        Me.TxtDbUsername.Size = New System.Drawing.Size(434, 27)
        Me.TxtDbUsername.TabIndex = 8
        Me.TxtDbUsername.Text = "root"
        '
        'TxtDBServer
        '
        Me.TxtDBServer.Location = New System.Drawing.Point(175, 42)
        Me.TxtDBServer.Name = "TxtDBServer"
        Me.TxtDBServer.Size = New System.Drawing.Size(262, 27)
        Me.TxtDBServer.TabIndex = 7
        Me.TxtDBServer.Text = "localhost"
        '
        'FormImportProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 676)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImportProject"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Project"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.BoxDB.ResumeLayout(False)
        Me.BoxDB.PerformLayout()
        Me.BoxSqlite.ResumeLayout(False)
        Me.BoxSqlite.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents LabelSiteSample As Windows.Forms.Label
    Friend WithEvents TxtSiteAddr As Windows.Forms.TextBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents Button3 As Windows.Forms.Button
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents TxtProjectLocation As Windows.Forms.TextBox
    Friend WithEvents TxtProjectName As Windows.Forms.TextBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Panel2 As Windows.Forms.Panel
    Friend WithEvents Button1 As Windows.Forms.Button
    Friend WithEvents ButtonImportProject As Windows.Forms.Button
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents PictureBox3 As Windows.Forms.PictureBox
    Friend WithEvents Panel3 As Windows.Forms.Panel
    Friend WithEvents BoxDB As Windows.Forms.GroupBox
    Friend WithEvents TxtDatabaseName As Windows.Forms.ComboBox
    Friend WithEvents LinkLabel2 As Windows.Forms.LinkLabel
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents TxtPort As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents TxtDbPaasword As Windows.Forms.TextBox
    Friend WithEvents TxtDbUsername As Windows.Forms.TextBox
    Friend WithEvents TxtDBServer As Windows.Forms.TextBox
    Friend WithEvents BoxSqlite As Windows.Forms.GroupBox
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents Button5 As Windows.Forms.Button
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents TxtSqliteFile As Windows.Forms.TextBox
End Class
