<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPaginationSettings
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
        Me.ComboIndicatorType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboIndicatorSize = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboIndicatorPosition = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtIndicatorText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelIndicatorColor = New System.Windows.Forms.Label()
        Me.ButtonIndicatorColor = New System.Windows.Forms.Button()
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
        Me.Label1.Text = "Indicator Type"
        Me.Label1.Name = "Label1"
        '
        'ComboIndicatorType
        '
        Me.ComboIndicatorType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboIndicatorType.Location = New System.Drawing.Point(170, 16)
        Me.ComboIndicatorType.Size = New System.Drawing.Size(300, 27)
        Me.ComboIndicatorType.TabIndex = 1
        Me.ComboIndicatorType.FormattingEnabled = True
        Me.ComboIndicatorType.Name = "ComboIndicatorType"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 55)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Indicator Size"
        Me.Label2.Name = "Label2"
        '
        'ComboIndicatorSize
        '
        Me.ComboIndicatorSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboIndicatorSize.Location = New System.Drawing.Point(170, 52)
        Me.ComboIndicatorSize.Size = New System.Drawing.Size(300, 27)
        Me.ComboIndicatorSize.TabIndex = 3
        Me.ComboIndicatorSize.FormattingEnabled = True
        Me.ComboIndicatorSize.Name = "ComboIndicatorSize"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 91)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Indicator Position"
        Me.Label3.Name = "Label3"
        '
        'ComboIndicatorPosition
        '
        Me.ComboIndicatorPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboIndicatorPosition.Location = New System.Drawing.Point(170, 88)
        Me.ComboIndicatorPosition.Size = New System.Drawing.Size(300, 27)
        Me.ComboIndicatorPosition.TabIndex = 5
        Me.ComboIndicatorPosition.FormattingEnabled = True
        Me.ComboIndicatorPosition.Name = "ComboIndicatorPosition"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 127)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Indicator Text"
        Me.Label4.Name = "Label4"
        '
        'TxtIndicatorText
        '
        Me.TxtIndicatorText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtIndicatorText.Location = New System.Drawing.Point(170, 124)
        Me.TxtIndicatorText.Size = New System.Drawing.Size(300, 27)
        Me.TxtIndicatorText.TabIndex = 7
        Me.TxtIndicatorText.Name = "TxtIndicatorText"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 163)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Indicator Color"
        Me.Label5.Name = "Label5"
        '
        'LabelIndicatorColor
        '
        Me.LabelIndicatorColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndicatorColor.Location = New System.Drawing.Point(170, 160)
        Me.LabelIndicatorColor.Size = New System.Drawing.Size(190, 27)
        Me.LabelIndicatorColor.TabIndex = 9
        Me.LabelIndicatorColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelIndicatorColor.Name = "LabelIndicatorColor"
        '
        'ButtonIndicatorColor
        '
        Me.ButtonIndicatorColor.Location = New System.Drawing.Point(370, 159)
        Me.ButtonIndicatorColor.Size = New System.Drawing.Size(100, 29)
        Me.ButtonIndicatorColor.TabIndex = 10
        Me.ButtonIndicatorColor.Text = "Choose..."
        Me.ButtonIndicatorColor.UseVisualStyleBackColor = True
        Me.ButtonIndicatorColor.Name = "ButtonIndicatorColor"
        '
        'FormPaginationSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(490, 256)
        Me.Controls.Add(Me.ButtonIndicatorColor)
        Me.Controls.Add(Me.LabelIndicatorColor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtIndicatorText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboIndicatorPosition)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboIndicatorSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboIndicatorType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.ButtonCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPaginationSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Load Indicator Settings"
        Me.PanelButtons.ResumeLayout(False)
        Me.PanelButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboIndicatorType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboIndicatorSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboIndicatorPosition As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtIndicatorText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelIndicatorColor As System.Windows.Forms.Label
    Friend WithEvents ButtonIndicatorColor As System.Windows.Forms.Button
End Class
