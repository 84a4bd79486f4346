<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfigureChart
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListBoxDatasets = New System.Windows.Forms.ListBox()
        Me.PanelListButtons = New System.Windows.Forms.Panel()
        Me.ButtonAddDataset = New System.Windows.Forms.Button()
        Me.ButtonRemoveDataset = New System.Windows.Forms.Button()
        Me.PropertyGridDataset = New System.Windows.Forms.PropertyGrid()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanelListButtons.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBoxDatasets)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelListButtons)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PropertyGridDataset)
        Me.SplitContainer1.Size = New System.Drawing.Size(624, 420)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 0
        '
        'ListBoxDatasets
        '
        Me.ListBoxDatasets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxDatasets.FormattingEnabled = True
        Me.ListBoxDatasets.IntegralHeight = False
        Me.ListBoxDatasets.ItemHeight = 15
        Me.ListBoxDatasets.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxDatasets.Name = "ListBoxDatasets"
        Me.ListBoxDatasets.Size = New System.Drawing.Size(200, 380)
        Me.ListBoxDatasets.TabIndex = 0
        '
        'PanelListButtons
        '
        Me.PanelListButtons.Controls.Add(Me.ButtonAddDataset)
        Me.PanelListButtons.Controls.Add(Me.ButtonRemoveDataset)
        Me.PanelListButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelListButtons.Location = New System.Drawing.Point(0, 380)
        Me.PanelListButtons.Name = "PanelListButtons"
        Me.PanelListButtons.Size = New System.Drawing.Size(200, 40)
        Me.PanelListButtons.TabIndex = 1
        '
        'ButtonAddDataset
        '
        Me.ButtonAddDataset.Location = New System.Drawing.Point(4, 5)
        Me.ButtonAddDataset.Name = "ButtonAddDataset"
        Me.ButtonAddDataset.Size = New System.Drawing.Size(90, 30)
        Me.ButtonAddDataset.TabIndex = 0
        Me.ButtonAddDataset.Text = "Add"
        Me.ButtonAddDataset.UseVisualStyleBackColor = True
        '
        'ButtonRemoveDataset
        '
        Me.ButtonRemoveDataset.Location = New System.Drawing.Point(100, 5)
        Me.ButtonRemoveDataset.Name = "ButtonRemoveDataset"
        Me.ButtonRemoveDataset.Size = New System.Drawing.Size(90, 30)
        Me.ButtonRemoveDataset.TabIndex = 1
        Me.ButtonRemoveDataset.Text = "Remove"
        Me.ButtonRemoveDataset.UseVisualStyleBackColor = True
        '
        'PropertyGridDataset
        '
        Me.PropertyGridDataset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGridDataset.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGridDataset.Name = "PropertyGridDataset"
        Me.PropertyGridDataset.Size = New System.Drawing.Size(420, 420)
        Me.PropertyGridDataset.TabIndex = 0
        '
        'PanelBottom
        '
        Me.PanelBottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelBottom.Controls.Add(Me.ButtonOK)
        Me.PanelBottom.Controls.Add(Me.ButtonCancel)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 420)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(624, 46)
        Me.PanelBottom.TabIndex = 1
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(430, 8)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(90, 30)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "Okay"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(526, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 30)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormConfigureChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(624, 466)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.PanelBottom)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MinimizeBox = False
        Me.Name = "FormConfigureChart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart Datasets"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanelListButtons.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBoxDatasets As System.Windows.Forms.ListBox
    Friend WithEvents PanelListButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonAddDataset As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveDataset As System.Windows.Forms.Button
    Friend WithEvents PropertyGridDataset As System.Windows.Forms.PropertyGrid
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
