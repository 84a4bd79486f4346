<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfigureRegistrationLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConfigureRegistrationLogin))
        Me.CheckboxPasswordreset = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtusername = New System.Windows.Forms.ComboBox()
        Me.txtpassword = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttable = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.ComboBox()
        Me.CheckBoxallowuserreg = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtPasswordResetInterval = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtregemailverification = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLoginAfterRegistration = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtuserid = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBoxAllFields = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtphoto = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckboxRememberMe = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxAuthMethod = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AuthListCheckListbox = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckboxAdminApproveAccount = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxAllFields.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckboxPasswordreset
        '
        Me.CheckboxPasswordreset.AutoSize = True
        Me.CheckboxPasswordreset.Enabled = False
        Me.CheckboxPasswordreset.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxPasswordreset.Location = New System.Drawing.Point(13, 39)
        Me.CheckboxPasswordreset.Name = "CheckboxPasswordreset"
        Me.CheckboxPasswordreset.Size = New System.Drawing.Size(170, 23)
        Me.CheckboxPasswordreset.TabIndex = 14
        Me.CheckboxPasswordreset.Text = "Enable Password Reset"
        Me.CheckboxPasswordreset.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 696)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(1139, 61)
        Me.Panel2.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(10, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 41)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Close"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(1035, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 41)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Okay"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtusername
        '
        Me.txtusername.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtusername.FormattingEnabled = True
        Me.txtusername.Location = New System.Drawing.Point(181, 29)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(342, 27)
        Me.txtusername.TabIndex = 0
        '
        'txtpassword
        '
        Me.txtpassword.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtpassword.FormattingEnabled = True
        Me.txtpassword.Location = New System.Drawing.Point(181, 62)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.Size = New System.Drawing.Size(342, 27)
        Me.txtpassword.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "User Name Field"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 19)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "User ID Field"
        '
        'txttable
        '
        Me.txttable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txttable.FormattingEnabled = True
        Me.txttable.Location = New System.Drawing.Point(323, 12)
        Me.txttable.Name = "txttable"
        Me.txttable.Size = New System.Drawing.Size(293, 27)
        Me.txttable.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 19)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Password Field"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(7, 3, 7, 3)
        Me.Label5.Size = New System.Drawing.Size(302, 58)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Select Login | Registration Table"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtemail
        '
        Me.txtemail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtemail.FormattingEnabled = True
        Me.txtemail.Location = New System.Drawing.Point(181, 131)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(342, 27)
        Me.txtemail.TabIndex = 8
        '
        'CheckBoxallowuserreg
        '
        Me.CheckBoxallowuserreg.AutoSize = True
        Me.CheckBoxallowuserreg.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxallowuserreg.Location = New System.Drawing.Point(30, 68)
        Me.CheckBoxallowuserreg.Name = "CheckBoxallowuserreg"
        Me.CheckBoxallowuserreg.Size = New System.Drawing.Size(186, 23)
        Me.CheckBoxallowuserreg.TabIndex = 19
        Me.CheckBoxallowuserreg.Text = "Allow Users to Register"
        Me.CheckBoxallowuserreg.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(19, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(532, 258)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(277, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(154, 19)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Password Reset Interval"
        '
        'TxtPasswordResetInterval
        '
        Me.TxtPasswordResetInterval.FormattingEnabled = True
        Me.TxtPasswordResetInterval.Items.AddRange(New Object() {"1 day", "1 week", "1 month", "3 months", "6 months", "1 year", "2 years"})
        Me.TxtPasswordResetInterval.Location = New System.Drawing.Point(281, 39)
        Me.TxtPasswordResetInterval.Name = "TxtPasswordResetInterval"
        Me.TxtPasswordResetInterval.Size = New System.Drawing.Size(169, 27)
        Me.TxtPasswordResetInterval.TabIndex = 17
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtregemailverification)
        Me.GroupBox2.Controls.Add(Me.CheckBoxLoginAfterRegistration)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 22)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 65)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'txtregemailverification
        '
        Me.txtregemailverification.AutoSize = True
        Me.txtregemailverification.Location = New System.Drawing.Point(12, 25)
        Me.txtregemailverification.Name = "txtregemailverification"
        Me.txtregemailverification.Size = New System.Drawing.Size(171, 23)
        Me.txtregemailverification.TabIndex = 14
        Me.txtregemailverification.Text = "Force Email Verification"
        Me.txtregemailverification.UseVisualStyleBackColor = True
        '
        'CheckBoxLoginAfterRegistration
        '
        Me.CheckBoxLoginAfterRegistration.AutoSize = True
        Me.CheckBoxLoginAfterRegistration.Location = New System.Drawing.Point(220, 25)
        Me.CheckBoxLoginAfterRegistration.Name = "CheckBoxLoginAfterRegistration"
        Me.CheckBoxLoginAfterRegistration.Size = New System.Drawing.Size(210, 23)
        Me.CheckBoxLoginAfterRegistration.TabIndex = 15
        Me.CheckBoxLoginAfterRegistration.Text = "Auto Login After Registration"
        Me.CheckBoxLoginAfterRegistration.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(526, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 25)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(526, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 25)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(526, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 25)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "*"
        '
        'txtuserid
        '
        Me.txtuserid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtuserid.FormattingEnabled = True
        Me.txtuserid.Location = New System.Drawing.Point(181, 98)
        Me.txtuserid.Name = "txtuserid"
        Me.txtuserid.Size = New System.Drawing.Size(342, 27)
        Me.txtuserid.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 19)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Email Field"
        '
        'GroupBoxAllFields
        '
        Me.GroupBoxAllFields.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBoxAllFields.Controls.Add(Me.Label15)
        Me.GroupBoxAllFields.Controls.Add(Me.txtphoto)
        Me.GroupBoxAllFields.Controls.Add(Me.Label1)
        Me.GroupBoxAllFields.Controls.Add(Me.CheckboxRememberMe)
        Me.GroupBoxAllFields.Controls.Add(Me.GroupBox4)
        Me.GroupBoxAllFields.Controls.Add(Me.txtemail)
        Me.GroupBoxAllFields.Controls.Add(Me.txtuserid)
        Me.GroupBoxAllFields.Controls.Add(Me.Label11)
        Me.GroupBoxAllFields.Controls.Add(Me.Label6)
        Me.GroupBoxAllFields.Controls.Add(Me.txtpassword)
        Me.GroupBoxAllFields.Controls.Add(Me.Label10)
        Me.GroupBoxAllFields.Controls.Add(Me.txtusername)
        Me.GroupBoxAllFields.Controls.Add(Me.Label4)
        Me.GroupBoxAllFields.Controls.Add(Me.Label9)
        Me.GroupBoxAllFields.Controls.Add(Me.Label7)
        Me.GroupBoxAllFields.Controls.Add(Me.Label3)
        Me.GroupBoxAllFields.Enabled = False
        Me.GroupBoxAllFields.Location = New System.Drawing.Point(22, 70)
        Me.GroupBoxAllFields.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxAllFields.Name = "GroupBoxAllFields"
        Me.GroupBoxAllFields.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxAllFields.Size = New System.Drawing.Size(574, 606)
        Me.GroupBoxAllFields.TabIndex = 22
        Me.GroupBoxAllFields.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(526, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 25)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "*"
        '
        'txtphoto
        '
        Me.txtphoto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtphoto.FormattingEnabled = True
        Me.txtphoto.Location = New System.Drawing.Point(181, 164)
        Me.txtphoto.Name = "txtphoto"
        Me.txtphoto.Size = New System.Drawing.Size(342, 27)
        Me.txtphoto.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 19)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Profile Photo"
        '
        'CheckboxRememberMe
        '
        Me.CheckboxRememberMe.AutoSize = True
        Me.CheckboxRememberMe.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxRememberMe.Location = New System.Drawing.Point(181, 208)
        Me.CheckboxRememberMe.Name = "CheckboxRememberMe"
        Me.CheckboxRememberMe.Size = New System.Drawing.Size(178, 23)
        Me.CheckboxRememberMe.TabIndex = 23
        Me.CheckboxRememberMe.Text = "Enable Remember Me"
        Me.CheckboxRememberMe.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBoxAuthMethod)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.CheckBoxallowuserreg)
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 249)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(574, 357)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        '
        'ComboBoxAuthMethod
        '
        Me.ComboBoxAuthMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAuthMethod.FormattingEnabled = True
        Me.ComboBoxAuthMethod.Items.AddRange(New Object() {"Username Or Email", "Email Only", "Username Only"})
        Me.ComboBoxAuthMethod.Location = New System.Drawing.Point(170, 25)
        Me.ComboBoxAuthMethod.Name = "ComboBoxAuthMethod"
        Me.ComboBoxAuthMethod.Size = New System.Drawing.Size(274, 27)
        Me.ComboBoxAuthMethod.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(26, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 23)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Login Mode"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txttable)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1139, 58)
        Me.Panel3.TabIndex = 23
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AuthListCheckListbox)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(629, 70)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(10)
        Me.GroupBox3.Size = New System.Drawing.Size(485, 606)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Select Pages That DO NOT Require Athentication"
        '
        'AuthListCheckListbox
        '
        Me.AuthListCheckListbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AuthListCheckListbox.CheckOnClick = True
        Me.AuthListCheckListbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuthListCheckListbox.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthListCheckListbox.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.AuthListCheckListbox.FormattingEnabled = True
        Me.AuthListCheckListbox.Location = New System.Drawing.Point(10, 80)
        Me.AuthListCheckListbox.Name = "AuthListCheckListbox"
        Me.AuthListCheckListbox.Size = New System.Drawing.Size(465, 516)
        Me.AuthListCheckListbox.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(10, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(465, 47)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Select Pages that does not required user authentication"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.TxtPasswordResetInterval)
        Me.GroupBox6.Controls.Add(Me.CheckboxPasswordreset)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 89)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(488, 79)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        '
        'CheckboxAdminApproveAccount
        '
        Me.CheckboxAdminApproveAccount.AutoSize = True
        Me.CheckboxAdminApproveAccount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxAdminApproveAccount.Location = New System.Drawing.Point(13, 25)
        Me.CheckboxAdminApproveAccount.Name = "CheckboxAdminApproveAccount"
        Me.CheckboxAdminApproveAccount.Size = New System.Drawing.Size(225, 23)
        Me.CheckboxAdminApproveAccount.TabIndex = 20
        Me.CheckboxAdminApproveAccount.Text = "Administrator Approve Account"
        Me.CheckboxAdminApproveAccount.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckboxAdminApproveAccount)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 173)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(488, 67)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        '
        'FormConfigureRegistrationLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1139, 757)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.GroupBoxAllFields)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormConfigureRegistrationLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login And Registration Setup"
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxAllFields.ResumeLayout(False)
        Me.GroupBoxAllFields.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CheckboxPasswordreset As CheckBox
    Friend WithEvents txtemail As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txttable As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtpassword As ComboBox
    Friend WithEvents txtusername As ComboBox
    Friend WithEvents CheckBoxallowuserreg As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtregemailverification As CheckBox
    Friend WithEvents GroupBoxAllFields As GroupBox
    Friend WithEvents txtuserid As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents ComboBoxAuthMethod As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents CheckboxRememberMe As CheckBox
    Friend WithEvents txtphoto As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents CheckBoxLoginAfterRegistration As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents AuthListCheckListbox As CheckedListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtPasswordResetInterval As ComboBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CheckboxAdminApproveAccount As CheckBox
End Class
