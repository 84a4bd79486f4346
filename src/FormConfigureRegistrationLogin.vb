''' <summary>
''' A dialog that turns a project table into the login and registration source: on load it binds its
''' controls to FormHome.LoginRegistrationConfig and fills the table, field and auth-exclusion
''' lists, and selection handlers refill the field lists and enable or disable dependent options. On
''' confirm, Button1_Click reads that shared config and adds account pages to the login table. It
''' then marks up the password, email, username and photo fields on the table's pages and adds
''' support columns to the selected database. Finally it seeds the index page and records which
''' pages are excluded from authentication.
''' </summary>
Public Class FormConfigureRegistrationLogin
    ''' <summary>
    ''' Applies the chosen login table to the project. The outer Try shows any exception in a message and
    ''' the dialog closes anyway, so a failure part way leaves the earlier steps applied and skips
    ''' the later ones.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' An empty table choice turns login off and removes the "Index" page option; none of
            ' the table, page or database steps below run.
            If txttable.Text = "" Then
                FormHome.LoginRegistrationConfig.isConfigured = False
                FormHome.PageCombobox.Items.Remove("Index")
            Else
                If (txtusername.Text = "" Or txtpassword.Text = "" Or txtuserid.Text = "" Or txtemail.Text = "") Then
                    MsgBox("Please Select The Username Field, Password Field, Email Field And UserID Field", MsgBoxStyle.Exclamation, "Missing Required Fields")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' LoginTable and the field names come from the config through the data bindings
                ' set up in Load, so by this point they already hold the dialog's selections.
                FormHome.LoginRegistrationConfig.isConfigured = True

                ' Contains guards against adding "Index" a second time when the dialog is
                ' confirmed repeatedly.
                If Not FormHome.PageCombobox.Items.Contains("Index") Then FormHome.PageCombobox.Items.Add("Index")
                Dim LoginTable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = FormHome.LoginRegistrationConfig.LoginTable)
                Try
                    ' Each account page is created only if no page of that name exists, so
                    ' confirming again keeps the pages and any edits made to them.
                    If LoginTable.ActionPages.Find(Function(j) j.Name = "AccountView") Is Nothing Then
                        Dim AccountViewPage = New ActionPage("AccountView", "view", LoginTable)
                        For Each f In LoginTable.Fields
                            AccountViewPage.ViewFields.Add(New ActionViewField(f.FieldName, LoginTable, AccountViewPage, False, ""))
                        Next
                        FormHome.LoginRegistrationConfig.AccountViewActionPage = AccountViewPage
                        ' All three account pages are inserted at index 2, so each later insert
                        ' pushes the earlier ones down; when all are new, the order from index 2
                        ' is UserRegister, AccountEdit, AccountView.
                        LoginTable.ActionPages.Insert(2, FormHome.LoginRegistrationConfig.AccountViewActionPage)
                    End If

                    If LoginTable.ActionPages.Find(Function(j) j.Name = "AccountEdit") Is Nothing Then
                        Dim AccountEditPage = New ActionPage("AccountEdit", "edit", LoginTable)
                        ' After a successful update, this edit page redirects to "account".
                        AccountEditPage.EditPageProperty.RedirectToAfterUpdate = "account"
                        For Each f In LoginTable.Fields
                            AccountEditPage.FormFields.Add(New ActionFormField(f.FieldName, f.DataType, LoginTable, f.DefaultValue, f.ExtraFieldInfo))
                        Next
                        LoginTable.ActionPages.Insert(2, AccountEditPage)
                        FormHome.LoginRegistrationConfig.AccountEditActionPage = AccountEditPage
                    End If
                    If FormHome.LoginRegistrationConfig.AllowUserToRegister Then

                        If LoginTable.ActionPages.Find(Function(j) j.Name = "UserRegister") Is Nothing Then
                            Dim RegisterActionPage = New ActionPage("UserRegister", "add", LoginTable)
                            For Each f In LoginTable.Fields
                                RegisterActionPage.FormFields.Add(New ActionFormField(f.FieldName, f.DataType, LoginTable, f.DefaultValue, f.ExtraFieldInfo))
                            Next
                            FormHome.LoginRegistrationConfig.RegisterActionPage = RegisterActionPage
                            LoginTable.ActionPages.Insert(2, FormHome.LoginRegistrationConfig.RegisterActionPage)
                        End If
                    Else
                        ' Turning registration off removes the page object held in the config, not
                        ' a page found by name.
                        LoginTable.ActionPages.Remove(FormHome.LoginRegistrationConfig.RegisterActionPage)
                    End If

                Catch ex As System.Exception
                    MsgBox(ex.Message)
                End Try
                ' The loop leaves this holding the password field of the last "add" page visited;
                ' it drives the column widening further down.
                Dim LoginPasswordFormField As ActionFormField = Nothing
                For Each p In LoginTable.ActionPages
                    ' "add" pages include both UserRegister and the table's own add page, so both
                    ' get a confirmed password textbox and duplicate checks on username and email.
                    If p.Type.ToLower = "add" Then
                        p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField).FormTag = "Textbox"
                        p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField).TextboxType = "Password"
                        p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField).TextBoxPasswordProperties.PasswordConfirmation = True
                        LoginPasswordFormField = p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField)
                        If FormHome.LoginRegistrationConfig.EmailField <> "" Then

                            p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.EmailField).FormTag = "Textbox"
                            p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.EmailField).TextboxType = "Email"
                            p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.EmailField).CheckDuplicate = True
                        End If
                        p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.UserNameField).CheckDuplicate = True
                        If FormHome.LoginRegistrationConfig.PhotoField <> "" Then
                            p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PhotoField).FormTag = "File"
                            ' The allowed photo extensions are the entry at index 1 of
                            ' FileUploadExtensionList, lowercased.
                            p.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PhotoField).FileProperties.AllowedFileExtentions = FormHome.FileUploadExtensionList.GetValue(1).ToString.ToLower
                        End If

                    ElseIf p.Type.ToLower = "edit" Then
                        If FormHome.LoginRegistrationConfig.EmailField <> "" Then
                            ' For each edit page, the email field is flagged on the table's first
                            ' "add" page other than UserRegister, not on the edit page itself. The
                            ' step repeats once per edit page with the same result.
                            p.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.EmailField).EditPage = False
                        End If
                        p.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField).EditPage = False
                    ElseIf p.Type.ToLower = "list" Then
                        ' List and view pages hide the password column and show the photo, if one
                        ' is chosen, as an image.
                        p.ListFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField).Output = False
                        If FormHome.LoginRegistrationConfig.PhotoField <> "" Then
                            p.ListFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PhotoField).ListTagProperty.DisplayType = FieldDisplayStyle.Image
                        End If

                    ElseIf p.Type.ToLower = "view" Then
                        p.ViewFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PasswordField).Output = False
                        If FormHome.LoginRegistrationConfig.PhotoField <> "" Then
                            p.ViewFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PhotoField).ViewTagProperty.DisplayType = FieldDisplayStyle.Image
                            p.ViewFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.PhotoField).Output = True
                        End If
                    End If
                Next

                ' Keys have the form "<table>--<column>". A support column is added only when its
                ' key is absent from this list.
                Dim PseudoFields = FormHome.LoginRegistrationConfig.EvvaNexPseudoFields
                ' Each column step has its own Try with an empty Catch, so a database error on one
                ' column is dropped and the next is still tried.
                Try
                    If Not PseudoFields.Contains(FormHome.LoginRegistrationConfig.LoginTable & "--login_session_key") Then
                        Dim DB = FormHome.GetSelectedDatabase
                        DB.Connect()
                        ' The Finally closes the connection even when AddColumn throws.
                        Try
                            DB.AddColumn(LoginTable.Name, "login_session_key", "VARCHAR(255) NULL")
                        Finally
                            DB.Close()
                        End Try
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Not PseudoFields.Contains(FormHome.LoginRegistrationConfig.LoginTable & "--email_status") Then
                        Dim DB = FormHome.GetSelectedDatabase

                        DB.Connect()
                        Try
                            DB.AddColumn(LoginTable.Name, "email_status", "VARCHAR(255) NULL")
                        Finally
                            DB.Close()
                        End Try
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Not PseudoFields.Contains(FormHome.LoginRegistrationConfig.LoginTable & "--password_expire_date") Then
                        Dim DB = FormHome.GetSelectedDatabase

                        DB.Connect()
                        ' The default is computed once, three months after the click, and baked
                        ' into the column definition. Rows that rely on the default all get that
                        ' same fixed date rather than one relative to their own creation.
                        Dim DefaultPasswordExpiry = DateTime.Now.AddMonths(3).ToString("yyyy-MM-dd")
                        Try
                            DB.AddColumn(LoginTable.Name, "password_expire_date", $"DATETIME DEFAULT '{DefaultPasswordExpiry}'")
                        Finally
                            DB.Close()
                        End Try
                    End If
                Catch ex As Exception
                End Try
                Try

                    If LoginPasswordFormField IsNot Nothing Then
                        ' Val turns the stored length into a number: "50" gives 50 and is widened,
                        ' "" gives 0 and is widened, "255" gives 255 and is left alone. A
                        ' successful ModifyColumn also sets the form field's MaxLength to "255",
                        ' so a later confirm skips this.
                        If Val(LoginPasswordFormField.MaxLength) < 60 Then
                            Dim DB = FormHome.GetSelectedDatabase

                            DB.Connect()
                            Try
                                DB.ModifyColumn(LoginTable.Name, FormHome.LoginRegistrationConfig.PasswordField, "VARCHAR(255) NULL")
                                LoginPasswordFormField.MaxLength = "255"
                            Finally
                                DB.Close()
                            End Try
                        End If
                    End If

                Catch ex As Exception
                End Try
                Try
                    If Not PseudoFields.Contains(FormHome.LoginRegistrationConfig.LoginTable & "--password_reset_key") Then
                        Dim DB = FormHome.GetSelectedDatabase

                        DB.Connect()
                        Try
                            DB.AddColumn(LoginTable.Name, "password_reset_key", "VARCHAR(255) NULL")
                        Finally
                            DB.Close()
                        End Try
                    End If
                Catch ex As Exception
                End Try
                If FormHome.LoginRegistrationConfig.AdminApproveAccount Then
                    Try
                        ' Unlike the columns above, account_status is checked against the table's
                        ' known fields rather than the pseudo-field list. SyncDataBase runs only
                        ' when the column was just added.
                        If Not LoginTable.Fields.Exists(Function(d) d.FieldName.ToLower = "account_status") Then
                            Dim DB = FormHome.GetSelectedDatabase()
                            DB.Connect()
                            Try
                                DB.AddColumn(LoginTable.Name, "account_status", "VARCHAR(255) NULL DEFAULT 'Pending'")
                            Finally
                                DB.Close()
                            End Try
                            FormHome.SyncDataBase()
                        End If
                        If FormHome.LoginRegistrationConfig.AllowUserToRegister Then
                            ' On the self-registration page, account_status is given no input and
                            ' defaults to "Pending". On the page named "add", it becomes a select
                            ' defaulting to "Active".
                            Dim RegForm = LoginTable.ActionPages.FirstOrDefault(Function(j) j.Name = "UserRegister")
                            If RegForm IsNot Nothing Then
                                Dim Field = RegForm.FormFields.FirstOrDefault(Function(d) d.FieldName.ToLower = "account_status")
                                ' Both lookups tolerate a missing page or field and then skip the
                                ' change.
                                If Field IsNot Nothing Then
                                    Field.FormTag = "None"
                                    Field.DefaultValue = "Pending"
                                End If
                            End If
                            Dim AddForm = LoginTable.ActionPages.FirstOrDefault(Function(j) j.Name.ToLower = "add")
                            If AddForm IsNot Nothing Then
                                Dim Field = AddForm.FormFields.FirstOrDefault(Function(d) d.FieldName.ToLower = "account_status")
                                If Field IsNot Nothing Then
                                    Field.FormTag = "Select"
                                    Field.DefaultValue = "Active"
                                    ' Options are separated by line breaks: Active, Pending,
                                    ' Blocked.
                                    Field.DataSource = "Active" & vbNewLine & "Pending" & vbNewLine & "Blocked"
                                End If
                            End If

                        End If
                    Catch ex As Exception
                    End Try

                End If
                Dim MainDashboardCompExists = False
                Try
                    For Each sec In FormHome.IndexPageSections
                        For Each col In sec.Components
                            ' Exit Try leaves both loops at the first MainPage component found in
                            ' any column of any section.
                            If col.Components.FindAll(Function(dj) dj.CompType = "MainPage").Count() > 0 Then
                                MainDashboardCompExists = True
                                Exit Try
                            End If

                        Next
                    Next
                Catch ex As Exception

                End Try
                ' With no MainPage component present, two columns are added to the first index
                ' section. The welcome note is col-md-8 and the login sidebar is col-md-4, filling
                ' a 12-column row.
                If Not MainDashboardCompExists Then
                    Dim ht = New CustomHtmlComponent
                    ht.CustomCode = FormHome.CodeViews("indexpagewelcomenote")

                    Dim cc = New SectionsColumnsComponents
                    cc.ColumnWidth = "col-md-8"
                    cc.Components.Add(New DashboardComponents(ht, "CustomView"))
                    ' IndexPageSections must already contain at least one section for First to
                    ' succeed.
                    FormHome.IndexPageSections.First.Components.Add(cc)


                    Dim sidebar = New MainPageComponent("Index", "Login")
                    sidebar.WrapperClass = "bg-light p-3"
                    Dim loginColumn = New SectionsColumnsComponents
                    loginColumn.ColumnWidth = "col-md-4"
                    loginColumn.Components.Add(New DashboardComponents(sidebar, "MainPage"))
                    FormHome.IndexPageSections.First.Components.Add(loginColumn)
                End If
                ' The exclusion list is rebuilt from scratch from the checked items, so unchecking
                ' an entry removes it.
                FormHome.LoginRegistrationConfig.ExcludeAuthList.Clear()
                For Each check In AuthListCheckListbox.CheckedItems
                    FormHome.LoginRegistrationConfig.ExcludeAuthList.Add(check)
                Next

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The cursor is reset and the dialog closes after every path except the missing-fields
        ' warning, which returns early and leaves the dialog open.
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub FormConfigureRegistrationLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Bindings are cleared before being re-added because WinForms refuses a second binding
            ' to the same control property when the dialog is loaded again.
            txtusername.DataBindings.Clear()
            txtpassword.DataBindings.Clear()
            txttable.DataBindings.Clear()
            txtuserid.DataBindings.Clear()
            txtemail.DataBindings.Clear()
            txtphoto.DataBindings.Clear()
            TxtPasswordResetInterval.DataBindings.Clear()
            CheckboxAdminApproveAccount.DataBindings.Clear()
            ComboBoxAuthMethod.DataBindings.Clear()
            CheckboxPasswordreset.DataBindings.Clear()
            CheckBoxallowuserreg.DataBindings.Clear()
            CheckboxRememberMe.DataBindings.Clear()
            CheckBoxLoginAfterRegistration.DataBindings.Clear()
            txtregemailverification.DataBindings.Clear()

            txttable.Items.Clear()
            ' A leading blank entry lets the user choose no table, which Button1_Click treats as
            ' turning login off.
            txttable.Items.Add("")
            For Each t In FormHome.ActiveTables
                ' Only tables whose Type contains "table" in any case are offered.
                If t.Type.ToLower.Contains("table") Then
                    txttable.Items.Add(t.Name)
                End If
            Next

            ' OnPropertyChanged writes each control change straight into the shared config object,
            ' not only when the control loses focus.
            txtusername.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "UserNameField", True, DataSourceUpdateMode.OnPropertyChanged)
            txtpassword.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "PasswordField", True, DataSourceUpdateMode.OnPropertyChanged)
            txttable.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "LoginTable", True, DataSourceUpdateMode.OnPropertyChanged)
            txtemail.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "EmailField", True, DataSourceUpdateMode.OnPropertyChanged)
            txtphoto.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "PhotoField", True, DataSourceUpdateMode.OnPropertyChanged)
            TxtPasswordResetInterval.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "PasswordResetInterval", True, DataSourceUpdateMode.OnPropertyChanged)
            txtuserid.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "UserIDField", True, DataSourceUpdateMode.OnPropertyChanged)
            ComboBoxAuthMethod.DataBindings.Add("Text", FormHome.LoginRegistrationConfig, "AuthMethod", True, DataSourceUpdateMode.OnPropertyChanged)
            CheckboxPasswordreset.DataBindings.Add("Checked", FormHome.LoginRegistrationConfig, "PasswordReset", True, DataSourceUpdateMode.OnPropertyChanged)
            CheckBoxallowuserreg.DataBindings.Add("Checked", FormHome.LoginRegistrationConfig, "AllowUserToRegister", True, DataSourceUpdateMode.OnPropertyChanged)
            CheckboxRememberMe.DataBindings.Add("Checked", FormHome.LoginRegistrationConfig, "RemeberMe", True, DataSourceUpdateMode.OnPropertyChanged)
            CheckBoxLoginAfterRegistration.DataBindings.Add("Checked", FormHome.LoginRegistrationConfig, "AutoLoginRegistration", True, DataSourceUpdateMode.OnPropertyChanged)
            txtregemailverification.DataBindings.Add("Checked", FormHome.LoginRegistrationConfig, "EnableEmailVerification", True, DataSourceUpdateMode.OnPropertyChanged)
            CheckboxAdminApproveAccount.DataBindings.Add("Checked", FormHome.LoginRegistrationConfig, "AdminApproveAccount", True, DataSourceUpdateMode.OnPropertyChanged)

            ' The list starts with the saved exclusions, checked. Every page of every table not
            ' already excluded follows, unchecked.
            AuthListCheckListbox.Items.Clear()
            For Each aa In FormHome.LoginRegistrationConfig.ExcludeAuthList
                AuthListCheckListbox.Items.Add(aa, True)
            Next

            For Each tb In FormHome.ActiveTables
                For Each tbb In tb.ActionPages
                    ' Entries are lowercase "<sanitized table>/<page>", the same strings later
                    ' stored in ExcludeAuthList. Matching an unchecked entry against that list
                    ' therefore compares like with like.
                    Dim aa = (AppFunc.SanitizeStringVariable(tb.Name, "_") & "/" & tbb.Name).ToLower
                    If Not FormHome.LoginRegistrationConfig.ExcludeAuthList.Contains(aa) Then
                        AuthListCheckListbox.Items.Add(aa, False)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListPicked(sender As Object, e As EventArgs) Handles txttable.SelectedIndexChanged, txtusername.SelectedIndexChanged, txtpassword.SelectedIndexChanged,
            txtemail.SelectedIndexChanged, txtuserid.SelectedIndexChanged, txtphoto.SelectedIndexChanged, ComboBoxAuthMethod.SelectedIndexChanged
        ' The control that raised the event is passed to WriteBindings. txttable's change is also
        ' handled separately below.
        WriteBindings(sender)
    End Sub

    Private Sub txttable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txttable.SelectedIndexChanged
        ' Without a table, both field groups are disabled so no fields can be chosen.
        If txttable.Text = "" Then
            GroupBoxAllFields.Enabled = False
            GroupBox3.Enabled = False
        Else
            GroupBoxAllFields.Enabled = True
            GroupBox3.Enabled = True
            txtusername.Items.Clear()
            txtpassword.Items.Clear()
            txtemail.Items.Clear()
            txtphoto.Items.Clear()
            txtuserid.Items.Clear()
            ' Email and photo get a leading blank entry so they can be left unset. Username,
            ' password and user ID get none because Button1_Click requires them.
            txtemail.Items.Add("")
            txtphoto.Items.Add("")
            For Each p In FormHome.ActiveTables.FirstOrDefault(Function(f) f.Name = txttable.Text).Fields
                txtusername.Items.Add(p.FieldName)
                txtpassword.Items.Add(p.FieldName)
                txtemail.Items.Add(p.FieldName)
                txtuserid.Items.Add(p.FieldName)
                txtphoto.Items.Add(p.FieldName)
            Next
            GroupBoxAllFields.Enabled = True

            txtusername.Text = FormHome.LoginRegistrationConfig.UserNameField
            txtpassword.Text = FormHome.LoginRegistrationConfig.PasswordField
            txtemail.Text = FormHome.LoginRegistrationConfig.EmailField
            txtphoto.Text = FormHome.LoginRegistrationConfig.PhotoField
            txtuserid.Text = FormHome.LoginRegistrationConfig.UserIDField
        End If

    End Sub

    Private Sub txtemail_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtemail.SelectedIndexChanged
        ' Without an email field, password reset and registration are both disabled and
        ' registration is unchecked. Choosing an email re-enables them and checks registration.
        ' Changing that checkbox also raises its CheckedChanged, which toggles GroupBox1.
        If txtemail.Text = "" Then
            CheckboxPasswordreset.Enabled = False
            CheckBoxallowuserreg.Checked = False
            CheckBoxallowuserreg.Enabled = False
            GroupBox4.Enabled = False
        Else
            CheckboxPasswordreset.Enabled = True
            CheckBoxallowuserreg.Checked = True
            CheckBoxallowuserreg.Enabled = True
            GroupBox4.Enabled = True
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxallowuserreg.CheckedChanged
        If CheckBoxallowuserreg.Checked = True Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub

    Private Sub txtregemailverification_CheckedChanged(sender As Object, e As EventArgs) Handles txtregemailverification.CheckedChanged
        ' Email verification and auto-login after registration cannot both be on. Enabling
        ' verification clears auto-login in the config and on its checkbox, then locks the
        ' checkbox until verification is turned off.
        If txtregemailverification.Checked = True Then
            FormHome.LoginRegistrationConfig.AutoLoginRegistration = False
            CheckBoxLoginAfterRegistration.Checked = False
            CheckBoxLoginAfterRegistration.Enabled = False
            txtregemailverification.Checked = True
        Else
            CheckBoxLoginAfterRegistration.Enabled = True
        End If
    End Sub

    Private Sub CheckboxPasswordreset_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxPasswordreset.CheckedChanged
        ' The reset interval box is usable only while password reset is checked.
        If CheckboxPasswordreset.Checked Then
            TxtPasswordResetInterval.Enabled = True
        Else
            TxtPasswordResetInterval.Enabled = False
        End If
    End Sub
End Class
