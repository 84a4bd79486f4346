<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormProjectPublish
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridViewFiles = New System.Windows.Forms.DataGridView()
        Me.ColumnPublish = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckBoxOverwriteAll = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonPublish = New System.Windows.Forms.Button()
        CType(Me.DataGridViewFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(18, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(640, 50)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Publish Project"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(0, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(640, 30)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Existing project files: untick a file to keep it unchanged when publishing"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewFiles
        '
        Me.DataGridViewFiles.AllowUserToAddRows = False
        Me.DataGridViewFiles.AllowUserToDeleteRows = False
        Me.DataGridViewFiles.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridViewFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnPublish, Me.ColumnFile})
        Me.DataGridViewFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewFiles.Location = New System.Drawing.Point(0, 80)
        Me.DataGridViewFiles.Name = "DataGridViewFiles"
        Me.DataGridViewFiles.RowHeadersVisible = False
        Me.DataGridViewFiles.RowTemplate.Height = 24
        Me.DataGridViewFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewFiles.Size = New System.Drawing.Size(640, 320)
        Me.DataGridViewFiles.TabIndex = 2
        '
        'ColumnPublish
        '
        Me.ColumnPublish.DataPropertyName = "Publish"
        Me.ColumnPublish.HeaderText = "Publish"
        Me.ColumnPublish.Name = "ColumnPublish"
        Me.ColumnPublish.Width = 70
        '
        'ColumnFile
        '
        Me.ColumnFile.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnFile.DataPropertyName = "DisplayText"
        Me.ColumnFile.HeaderText = "File"
        Me.ColumnFile.Name = "ColumnFile"
        Me.ColumnFile.ReadOnly = True
        '
        'CheckBoxOverwriteAll
        '
        Me.CheckBoxOverwriteAll.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBoxOverwriteAll.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxOverwriteAll.Location = New System.Drawing.Point(0, 400)
        Me.CheckBoxOverwriteAll.Name = "CheckBoxOverwriteAll"
        Me.CheckBoxOverwriteAll.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.CheckBoxOverwriteAll.Size = New System.Drawing.Size(640, 32)
        Me.CheckBoxOverwriteAll.TabIndex = 3
        Me.CheckBoxOverwriteAll.Text = "Overwrite all existing framework files"
        Me.CheckBoxOverwriteAll.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.ButtonCancel)
        Me.Panel2.Controls.Add(Me.ButtonPublish)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 432)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(640, 50)
        Me.Panel2.TabIndex = 4
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonCancel.Location = New System.Drawing.Point(5, 5)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(79, 40)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonPublish
        '
        Me.ButtonPublish.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonPublish.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonPublish.Image = Global.EvvaNex.My.Resources.Resources.ok_24
        Me.ButtonPublish.Location = New System.Drawing.Point(485, 5)
        Me.ButtonPublish.Name = "ButtonPublish"
        Me.ButtonPublish.Size = New System.Drawing.Size(150, 40)
        Me.ButtonPublish.TabIndex = 0
        Me.ButtonPublish.Text = "Publish"
        Me.ButtonPublish.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonPublish.UseVisualStyleBackColor = True
        '
        'FormProjectPublish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(640, 482)
        Me.Controls.Add(Me.DataGridViewFiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBoxOverwriteAll)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.Name = "FormProjectPublish"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Publish Project"
        CType(Me.DataGridViewFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DataGridViewFiles As DataGridView
    Friend WithEvents ColumnPublish As DataGridViewCheckBoxColumn
    Friend WithEvents ColumnFile As DataGridViewTextBoxColumn
    Friend WithEvents CheckBoxOverwriteAll As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonPublish As Button
End Class
