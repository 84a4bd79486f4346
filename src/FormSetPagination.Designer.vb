<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetPagination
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetPagination))
        Me.PanelPagination = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pagelimit = New System.Windows.Forms.CheckBox()
        Me.pagecount = New System.Windows.Forms.CheckBox()
        Me.recordcount = New System.Windows.Forms.CheckBox()
        Me.prevnextonly = New System.Windows.Forms.RadioButton()
        Me.numprevnext = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.infiniteload = New System.Windows.Forms.RadioButton()
        Me.loadmoreradio = New System.Windows.Forms.RadioButton()
        Me.PanelLoadMore = New System.Windows.Forms.Panel()
        Me.TextBoxLoadMoreText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelPagination.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelLoadMore.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPagination
        '
        Me.PanelPagination.Controls.Add(Me.Panel5)
        Me.PanelPagination.Controls.Add(Me.Panel3)
        Me.PanelPagination.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPagination.Location = New System.Drawing.Point(0, 62)
        Me.PanelPagination.Name = "PanelPagination"
        Me.PanelPagination.Size = New System.Drawing.Size(895, 372)
        Me.PanelPagination.TabIndex = 36
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.PictureBox4)
        Me.Panel5.Controls.Add(Me.PictureBox3)
        Me.Panel5.Controls.Add(Me.PictureBox2)
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(174, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(721, 372)
        Me.Panel5.TabIndex = 32
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox4.Image = My.Resources.Resources.numprevnext1
        Me.PictureBox4.Location = New System.Drawing.Point(0, 160)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(719, 52)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 7
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox3.Image = My.Resources.Resources.recordlimit1
        Me.PictureBox3.Location = New System.Drawing.Point(0, 108)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(719, 52)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Image = My.Resources.Resources.recordcount1
        Me.PictureBox2.Location = New System.Drawing.Point(0, 56)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(719, 52)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = My.Resources.Resources.pagecount1
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(719, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.pagelimit)
        Me.Panel3.Controls.Add(Me.pagecount)
        Me.Panel3.Controls.Add(Me.recordcount)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(174, 372)
        Me.Panel3.TabIndex = 30
        '
        'pagelimit
        '
        Me.pagelimit.AutoSize = True
        Me.pagelimit.Checked = True
        Me.pagelimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.pagelimit.Dock = System.Windows.Forms.DockStyle.Top
        Me.pagelimit.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pagelimit.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pagelimit.Location = New System.Drawing.Point(10, 56)
        Me.pagelimit.Name = "pagelimit"
        Me.pagelimit.Size = New System.Drawing.Size(152, 23)
        Me.pagelimit.TabIndex = 3
        Me.pagelimit.Tag = "3"
        Me.pagelimit.Text = "Record Limit"
        Me.pagelimit.UseVisualStyleBackColor = True
        '
        'pagecount
        '
        Me.pagecount.AutoSize = True
        Me.pagecount.Checked = True
        Me.pagecount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.pagecount.Dock = System.Windows.Forms.DockStyle.Top
        Me.pagecount.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pagecount.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pagecount.Location = New System.Drawing.Point(10, 33)
        Me.pagecount.Name = "pagecount"
        Me.pagecount.Size = New System.Drawing.Size(152, 23)
        Me.pagecount.TabIndex = 2
        Me.pagecount.Tag = "1"
        Me.pagecount.Text = "Page Count"
        Me.pagecount.UseVisualStyleBackColor = True
        '
        'recordcount
        '
        Me.recordcount.AutoSize = True
        Me.recordcount.Checked = True
        Me.recordcount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.recordcount.Dock = System.Windows.Forms.DockStyle.Top
        Me.recordcount.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recordcount.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.recordcount.Location = New System.Drawing.Point(10, 10)
        Me.recordcount.Name = "recordcount"
        Me.recordcount.Size = New System.Drawing.Size(152, 23)
        Me.recordcount.TabIndex = 1
        Me.recordcount.Tag = "2"
        Me.recordcount.Text = "Record Count"
        Me.recordcount.UseVisualStyleBackColor = True
        '
        'prevnextonly
        '
        Me.prevnextonly.AutoSize = True
        Me.prevnextonly.Dock = System.Windows.Forms.DockStyle.Left
        Me.prevnextonly.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prevnextonly.Location = New System.Drawing.Point(424, 0)
        Me.prevnextonly.Name = "prevnextonly"
        Me.prevnextonly.Padding = New System.Windows.Forms.Padding(9, 11, 9, 11)
        Me.prevnextonly.Size = New System.Drawing.Size(146, 62)
        Me.prevnextonly.TabIndex = 3
        Me.prevnextonly.Text = "PrevNext Only"
        Me.prevnextonly.UseVisualStyleBackColor = True
        '
        'numprevnext
        '
        Me.numprevnext.AutoSize = True
        Me.numprevnext.Checked = True
        Me.numprevnext.Dock = System.Windows.Forms.DockStyle.Left
        Me.numprevnext.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numprevnext.Location = New System.Drawing.Point(252, 0)
        Me.numprevnext.Name = "numprevnext"
        Me.numprevnext.Padding = New System.Windows.Forms.Padding(9, 11, 9, 11)
        Me.numprevnext.Size = New System.Drawing.Size(172, 62)
        Me.numprevnext.TabIndex = 0
        Me.numprevnext.TabStop = True
        Me.numprevnext.Text = "Numeric PrevNext"
        Me.numprevnext.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 62)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Select Pagination Style"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel2.Controls.Add(Me.CheckBox4)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 386)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(895, 48)
        Me.Panel2.TabIndex = 34
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.CadetBlue
        Me.CheckBox4.Location = New System.Drawing.Point(252, 12)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(277, 24)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Apply Current Settings to All Pages"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(803, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 38)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button2.Location = New System.Drawing.Point(4, 5)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 38)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel4.Controls.Add(Me.infiniteload)
        Me.Panel4.Controls.Add(Me.loadmoreradio)
        Me.Panel4.Controls.Add(Me.prevnextonly)
        Me.Panel4.Controls.Add(Me.numprevnext)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(895, 62)
        Me.Panel4.TabIndex = 35
        '
        'infiniteload
        '
        Me.infiniteload.AutoSize = True
        Me.infiniteload.Dock = System.Windows.Forms.DockStyle.Left
        Me.infiniteload.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infiniteload.Location = New System.Drawing.Point(739, 0)
        Me.infiniteload.Name = "infiniteload"
        Me.infiniteload.Padding = New System.Windows.Forms.Padding(9, 11, 9, 11)
        Me.infiniteload.Size = New System.Drawing.Size(136, 62)
        Me.infiniteload.TabIndex = 5
        Me.infiniteload.Text = "Infinite Scroll"
        Me.infiniteload.UseVisualStyleBackColor = True
        '
        'loadmoreradio
        '
        Me.loadmoreradio.AutoSize = True
        Me.loadmoreradio.Dock = System.Windows.Forms.DockStyle.Left
        Me.loadmoreradio.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadmoreradio.Location = New System.Drawing.Point(570, 0)
        Me.loadmoreradio.Name = "loadmoreradio"
        Me.loadmoreradio.Padding = New System.Windows.Forms.Padding(9, 11, 9, 11)
        Me.loadmoreradio.Size = New System.Drawing.Size(169, 62)
        Me.loadmoreradio.TabIndex = 4
        Me.loadmoreradio.Text = "Load More Button"
        Me.loadmoreradio.UseVisualStyleBackColor = True
        '
        'PanelLoadMore
        '
        Me.PanelLoadMore.Controls.Add(Me.Label3)
        Me.PanelLoadMore.Controls.Add(Me.TextBoxLoadMoreText)
        Me.PanelLoadMore.Controls.Add(Me.Label1)
        Me.PanelLoadMore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLoadMore.Location = New System.Drawing.Point(0, 62)
        Me.PanelLoadMore.Name = "PanelLoadMore"
        Me.PanelLoadMore.Size = New System.Drawing.Size(895, 372)
        Me.PanelLoadMore.TabIndex = 37
        Me.PanelLoadMore.Visible = False
        '
        'TextBoxLoadMoreText
        '
        Me.TextBoxLoadMoreText.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLoadMoreText.Location = New System.Drawing.Point(432, 25)
        Me.TextBoxLoadMoreText.Name = "TextBoxLoadMoreText"
        Me.TextBoxLoadMoreText.Size = New System.Drawing.Size(307, 36)
        Me.TextBoxLoadMoreText.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(134, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Load More Button Text"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(145, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(321, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Please note: Ajax Page must be enable on the page"
        '
        'FormSetPagination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(895, 434)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelLoadMore)
        Me.Controls.Add(Me.PanelPagination)
        Me.Controls.Add(Me.Panel4)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FormSetPagination"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Page Pagination"
        Me.PanelPagination.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelLoadMore.ResumeLayout(False)
        Me.PanelLoadMore.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelPagination As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents pagelimit As CheckBox
    Friend WithEvents pagecount As CheckBox
    Friend WithEvents recordcount As CheckBox
    Friend WithEvents prevnextonly As RadioButton
    Friend WithEvents numprevnext As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents infiniteload As RadioButton
    Friend WithEvents loadmoreradio As RadioButton
    Friend WithEvents PanelLoadMore As Panel
    Friend WithEvents TextBoxLoadMoreText As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
End Class
