' Connects the form to the selected database and rebuilds the project state from that database's
' tables. ConnectProject resets the dashboard pages, index sections and login settings, then reads
' the table list. For each table it loads the fields through LoadTableFields and fills the field
' lists of the table's action pages. It then calls ResetProjectObjects, which rebuilds roles,
' layouts and menus (through ListProjectMenu) and redraws the tree through UpdateDatabaseTreeView,
' which also sets the toolbar state. ActiveTables is the shared state, so it must be filled before
' ResetProjectObjects runs, because the menu and tree code read it.
Imports System.ComponentModel
Imports System.IO

Imports Newtonsoft.Json

Imports AutocompleteMenuNS
Imports FastColoredTextBoxNS

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ReadAppSettingsPhrases compares this object's DefaultLanguage with SystemConfig's to decide
    ''' whether the button and message texts must be read again.
    ''' </summary>
    Public AppSettings As SystemDefaultSettings

    ''' <summary>
    ''' Supplies the default language, database name and type, and the selected menu style.
    ''' ConnectProject replaces its publish list and sets its default page on every successful
    ''' connect.
    ''' </summary>
    Public SystemConfig As SystemConfigurationSettings


    ''' <summary>
    ''' Set in ResetProjectObjects to the CodeLang entry for SystemConfig.DefaultLanguage.
    ''' </summary>
    Public AppLanguagePhrases As List(Of AppLanguagePhrase)

    ''' <summary>
    ''' Replaced with an empty list each time ConnectProject gets past the table loading.
    ''' </summary>
    Public CustomViewList As List(Of LabelValue)

    ''' <summary>
    ''' After ConnectProject's field loop, this points at the last action page visited, and only
    ''' pages of tables with at least one field are visited.
    ''' </summary>
    Public ActActionPage As ActionPage

    ''' <summary>
    ''' Opened and closed inside ConnectProject; LoadTableFields uses a separate connection of its
    ''' own.
    ''' </summary>
    Public ActiveDB As iDB

    Private SelectedNode As TreeNode

    Friend WithEvents ToolStripButtonSaveProject As ToolStripButton
    Friend WithEvents ToolStripButtonProjectSettings As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents DatabaseTreeView As TreeView
    Friend WithEvents TabControlWholePage As TabControl
    Friend WithEvents ConnectedDatabaseLabel As Label

    ''' <summary>
    ''' Rebuilds roles, layouts, menus and the tree from ActiveTables, so ActiveTables must be
    ''' loaded first. Any exception ends the method without a message, and the later steps (tree
    ''' refresh, footer message, tab selection, save file name) then do not run.
    ''' </summary>
    Private Sub ResetProjectObjects()
        Try
            ProjectUsersRoles.Clear()
            AppendNewUserRoles("Administrator", True)
            AppendNewUserRoles("User", False)

            ProjectLayouts.Clear()
            AddNewCodeLayout("info_layout.php")
            AddNewCodeLayout("main_layout.php")


            ProjectMenuCollection.Clear()
            ProjectMenuList.Clear()

            ' Home is added before ListProjectMenu appends one entry per generated table, so it
            ' always comes first in the menu list.
            Dim homeMenu As New ProjectMenu("home", "Home")
            ProjectMenuList.Add(homeMenu)
            ListProjectMenu()


            ' The four menu objects are added in a fixed order, and ConnectProject later addresses
            ' them by position (First, (1), (2), Last). The first two share the same
            ' ProjectMenuList instance, so a change to that list shows in both.
            Dim mainMenu As New ProjectMenuObject("Navbar Top Left", ProjectMenuList, True)
            Dim sideMenu As New ProjectMenuObject("Navbar Side Left", ProjectMenuList, True)
            Dim rightMenu As New ProjectMenuObject("Navbar Top Left", New List(Of ProjectMenu), False)
            Dim loginMenu As New ProjectMenuObject("Navbar Top Right", New List(Of ProjectMenu), True)
            ProjectMenuCollection.Add(mainMenu)
            ProjectMenuCollection.Add(sideMenu)
            ProjectMenuCollection.Add(rightMenu)
            ProjectMenuCollection.Add(loginMenu)
            AppLanguagePhrases = CodeLang.Item(SystemConfig.DefaultLanguage)


            ' UpdateDatabaseTreeView also enables or disables the toolbar and shows a message box
            ' when ActiveTables is empty.
            UpdateDatabaseTreeView()
            ' A node is only selected when the first root node has at least one child.
            If DatabaseTreeView.Nodes(0).Nodes.Count > 0 Then
                DatabaseTreeView.SelectedNode = DatabaseTreeView.Nodes(0).Nodes(0)
            End If

            FlashFooterMsg("Project Connected Successfully")
            TabControlWholePage.SelectTab(0)

            ' Sets the default file name for the save dialog to the project name plus the .ppm
            ' extension.
            DailogSaveProject.FileName = ProjectName & ".ppm"

        Catch ex As Exception

        End Try
    End Sub

    Function IndentXML(str As String) As String
        FCTxtbox.AutoIndent = True
        FCTxtbox.Language = Language.XML
        FCTxtbox.AutoIndentExistingLines = True
        FCTxtbox.Text = str
        FCTxtbox.SelectAll()
        FCTxtbox.DoAutoIndent()
        Return FCTxtbox.Text
    End Function


    ''' <summary>
    ''' Replaces any existing sections of the page with exactly one header section. That section
    ''' holds one column, and the column holds a header component whose text is the dashboard title
    ''' phrase. PageSection.First is the section just added.
    ''' </summary>
    Sub AddNewPageSections(ByRef dashpage As DashboardPage)


        dashpage.PageSection = New List(Of PageSectionsComponents)

        Dim newsect As New PageSectionsComponents
        newsect.SectionClass = PageHeaderClass
        dashpage.PageSection.Add(newsect)

        Dim newcolumn As New SectionsColumnsComponents
        newcolumn.ColumnWidth = ""
        Dim cmpdashboard As New HeaderElementComponent("")
        cmpdashboard.Text = GetPhraseText("TXT_dashboard_title")
        Dim dashcmp As New DashboardComponents(cmpdashboard, "Header")
        newcolumn.Components.Add(dashcmp)
        dashpage.PageSection.First.Components.Add(newcolumn)

    End Sub


    ''' <summary>
    ''' Reconnects to the selected database and rebuilds the project from its tables.
    ''' PromptNewConnection=False skips the confirmation even when tables are already loaded. The
    ''' wait cursor is restored on every exit path: the early exit, normal completion and a caught
    ''' exception.
    ''' </summary>
    Public Sub ConnectProject(Optional PromptNewConnection As Boolean = True)

        Me.Cursor = Cursors.WaitCursor
        SetDefaultLanguagePhrases()
        ' Keeps the old references so that declining the disconnect prompt can put them back.
        Dim prevDashboardPages = DashboardPages
        Dim prevIndexPageSections = IndexPageSections
        Dim prevLoginConfig = LoginRegistrationConfig
        DashboardPages = New List(Of DashboardPage)
        DashboardPages.Add(New DashboardPage("Home"))
        For Each page In DashboardPages
            AddNewPageSections(page)
        Next

        IndexPageSections = New List(Of PageSectionsComponents)
        Dim newsect As New PageSectionsComponents
        ' Appends " py-5" to whatever SectionClass the constructor gave the new section.
        newsect.SectionClass = newsect.SectionClass & " py-5"
        IndexPageSections.Add(newsect)

        ReadAppSettingsPhrases()

        LoginRegistrationConfig = New ProjectLoginRegistrationConfiguration

        Try
            ' The table list comes back as a reader. Column 0 is the table name, and column 1 is
            ' passed as the second DBTable constructor argument.
            ActiveDB = GetSelectedDatabase()
            ActiveDB.Connect()
            Dim result = ActiveDB.ShowDataBaseTables()

            ConnectedDatabaseLabel.Text = SystemConfig.DatabaseName

            ' The prompt only appears when tables are already loaded and the caller asked for it.
            ' Declining keeps the current tables and restores the dashboard pages and login
            ' settings that were reset above.
            If ActiveTables.Count > 0 And PromptNewConnection = True Then
                ' YesNoCancel means both No and Cancel take the restore branch below.
                If (MsgBox("Are Your Sure You Want to Disconnect This Database Connection With Another Database", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes) Then
                    ActiveTables.Clear()
                    ProjectMenuList.Clear()
                    IsProjectSaved = False
                    IsProjectPublished = False
                    IsProjectSavedFirstTime = False
                Else
                    DashboardPages = prevDashboardPages
                    IndexPageSections = prevIndexPageSections
                    LoginRegistrationConfig = prevLoginConfig
                    ActiveDB.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' Used when no tables are loaded yet or no prompt was requested; it does the same
                ' reset as answering Yes.
                ActiveTables.Clear()
                ProjectMenuList.Clear()
                IsProjectSaved = False
                IsProjectPublished = False
                IsProjectSavedFirstTime = False
            End If

            ActActionFieldIndex = 0
            ' With no rows, the user gets a message for MSSQL or the database management dialog
            ' for other types, unless that dialog is already visible.
            If (result.HasRows = True) Then    '//If Database Result  Has rows 
                While (result.Read())

                    Dim tbname As String = result.GetString(0)    '//get table name from db  results 

                    Dim newTable As New DBTable(tbname, result.GetString(1))    '//Assign table name to new table 

                    Dim tableFields = New List(Of TableField)
                    ' LoadTableFields opens its own connection, so the outer reader on ActiveDB
                    ' stays positioned on the current row.
                    tableFields = LoadTableFields(newTable)    '// Load Table Fields  and assign to new table object 
                    newTable.Fields = tableFields

                    ' Each field goes to the page list that matches the page type, compared
                    ' case-insensitively: list to ListFields, view to ViewFields, add to
                    ' FormFields. Other types, such as custom, get nothing. For example, a table
                    ' with 3 fields and list, view and add pages ends with 3 entries in each of
                    ' those lists.
                    For Each pg As ActionPage In newTable.ActionPages
                        For Each tablef As TableField In tableFields

                            ' Load a form view list and form field for add and edit form 
                            If pg.Type.ToLower = "list" Then
                                pg.ListFields.Add(New ActionListField(tablef.FieldName, newTable, pg))
                            ElseIf pg.Type.ToLower = "view" Then
                                pg.ViewFields.Add(New ActionViewField(tablef.FieldName, newTable, pg))
                            ElseIf pg.Type.ToLower = "add" Then
                                pg.FormFields.Add(New ActionFormField(tablef.FieldName, tablef.DataType, newTable, tablef.DefaultValue, tablef.ExtraFieldInfo))
                            End If
                            ActActionPage = pg

                        Next
                    Next
                    ActiveTables.Add(newTable)

                End While

                ' Runs only after every table is added, because the menus and tree view it
                ' rebuilds read ActiveTables.
                ResetProjectObjects()

                ' For the second menu style in MenuStylesList, the first menu object is excluded
                ' and the other three are included.
                If SystemConfig.SelectedMenuStyle.DirName = MenuStylesList(1) Then
                    ProjectMenuCollection.First.Include = False
                    ProjectMenuCollection.Last.Include = True
                    ProjectMenuCollection(1).Include = True
                    ProjectMenuCollection(2).Include = True
                End If

            ElseIf FormManageDb.Visible = False Then
                If SystemConfig.DatabaseType = DBType.MSSQL Then
                    MsgBox("Database has no tables. Please add tables to database to continue", MsgBoxStyle.Information, "No tables in the database ")
                Else
                    FormManageDb.ShowDialog(Me)
                End If

            End If

            ' Also reached when the result had no rows.
            ActiveDB.Close()

            ' The window title takes the form "AppTitle - ProjectName [ProjectDir]".
            Me.Text = AppTitle & " - " & ProjectName & " [" & ProjectDir & "]"
            CustomViewList = New List(Of LabelValue)
            SystemConfig.PublishProjectFilesList = New List(Of ProjectFilePublish)
            SystemConfig.DefaultPage = "Home"


            FilesToAdd = New List(Of LabelValue)


            ' Runs last, after tables, menus and the per-connection lists are all in place.
            ActionsAfterProjectloads()
        Catch ex As Exception
            ' Any failure during connecting or loading is shown as a message box. The cursor reset
            ' after the Try still runs.
            MsgBox(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the settings' button and message texts from the phrases of the default language (ConnectProject, and the
    ''' Languages dialog when it changes the language).
    ''' </summary>
    Public Sub ReadAppSettingsPhrases()
        ' The texts are rewritten only when the language has changed. Storing the new language at
        ' the end makes a repeat call with the same language do nothing.
        If AppSettings.DefaultLanguage <> SystemConfig.DefaultLanguage Then
            AppSettings.AddPageSubmitButtonText = GetPhraseText("BTN_submit")
            AppSettings.EditPageSubmitButtonText = GetPhraseText("BTN_update")

            AppSettings.ExportButtonText = GetPhraseText("BTN_export")
            AppSettings.ViewPageExportButtonText = GetPhraseText("BTN_export")

            AppSettings.ImportButtonText = GetPhraseText("BTN_import_data")

            AppSettings.PromptMessageBeforeDelete = GetPhraseText("PROMPT_delete_record")
            AppSettings.EmptyRecordMessage = GetPhraseText("TXT_page_record_not_found")
            AppSettings.MessageAfterDelete = GetPhraseText("PROMPT_record_deleted")
            AppSettings.MessageAfterUpdate = GetPhraseText("PROMPT_record_updated")
            AppSettings.MessageAfterAdd = GetPhraseText("PROMPT_record_added")

            AppSettings.EditButtonText = GetPhraseText("BTN_edit")
            AppSettings.ViewButtonText = GetPhraseText("BTN_view")
            AppSettings.DeleteButtonText = GetPhraseText("BTN_delete")

            AppSettings.ViewPageDeleteButtonText = GetPhraseText("BTN_delete")
            AppSettings.ViewPageExportButtonText = GetPhraseText("BTN_export")
            AppSettings.ViewPageEditButtonText = GetPhraseText("BTN_edit")

            AppSettings.LoadCompletedText = GetPhraseText("TXT_no_more_record")
            AppSettings.LoadMoreButtonText = GetPhraseText("TXT_load_more")
            AppSettings.LoadIndicatorText = GetPhraseText("PROMPT_loading")
            AppSettings.DefaultLanguage = SystemConfig.DefaultLanguage
            ' Persists the updated texts and language so that the comparison above holds across
            ' sessions.
            SaveAppSettings()
        End If
    End Sub

    ''' <summary>
    ''' Adds one menu entry per table with GeneratePage set. The entry's path is the sanitized,
    ''' lower-cased table name and its label is DisplayLabel. Each custom action page becomes a
    ''' submenu at path "tablepath/pagename". For example, if SanitizeStringVariable leaves "Orders"
    ''' unchanged, a custom page "summary" gives the paths "orders" and "orders/summary".
    ''' </summary>
    Private Sub ListProjectMenu()
        For Each tb As DBTable In ActiveTables
            If tb.GeneratePage Then
                Dim newmenu As New ProjectMenu(SanitizeStringVariable(tb.Name).ToLower, tb.DisplayLabel)
                For Each pg As ActionPage In tb.ActionPages
                    If pg.Type.ToLower <> "add" Then
                        If pg.Type.ToLower = "custom" Then
                            Dim newsubmenu As New ProjectMenu(newmenu.path & "/" & pg.Name, MakeTextReadable(pg.Name))
                            newmenu.submenu.Add(newsubmenu)
                        End If
                    End If
                Next
                ProjectMenuList.Add(newmenu)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Enables the project tools only when at least one table is loaded. An empty ActiveTables
    ''' hides the component panel, disables every listed control and shows a message box on each
    ''' call.
    ''' </summary>
    Private Sub SetActiveControlsEnableState()
        If ActiveTables.Count > 0 Then
            PanelAllComponent.Visible = True

            ToolStrip2.Enabled = True
            ToolStripButtonSaveProject.Enabled = True
            ToolStripButtonReportDesign.Enabled = True
            ToolStripButtonProjectTheme.Enabled = True
            ToolStripButtonProjectSettings.Enabled = True
            ToolStripButtonPreviewBrowser.Enabled = True
            ToolStripButton21.Enabled = True
            ToolStripButtonExportProject.Enabled = True
            ToolStripButton2.Enabled = True
            SaveProjectAsToolStripMenuItem.Enabled = True
            SaveProjectToolStripMenuItem.Enabled = True
        Else
            PanelAllComponent.Visible = False
            ToolStrip2.Enabled = False
            ToolStripButtonSaveProject.Enabled = False
            ToolStripButtonReportDesign.Enabled = False
            ToolStripButtonProjectTheme.Enabled = False
            ToolStripButtonProjectSettings.Enabled = False
            ToolStripButtonPreviewBrowser.Enabled = False
            ToolStripButtonExportProject.Enabled = False
            ToolStripButton21.Enabled = False
            ToolStripButton2.Enabled = False
            SaveProjectAsToolStripMenuItem.Enabled = False
            SaveProjectToolStripMenuItem.Enabled = False
            MsgBox("Database Does Not Contain Any Table")
        End If
    End Sub

    ''' <summary>
    ''' Needs root nodes keyed "tables", "views" and "customviews". Each call clears their children
    ''' and rebuilds them from ActiveTables, in list order.
    ''' </summary>
    Sub UpdateDatabaseTreeView()
        SetActiveControlsEnableState()
        DatabaseTreeView.Nodes("tables").Nodes.Clear()
        DatabaseTreeView.Nodes("views").Nodes.Clear()
        DatabaseTreeView.Nodes("customviews").Nodes.Clear()

        DatabaseTreeView.Nodes("tables").Checked = True
        DatabaseTreeView.Nodes("views").Checked = True
        DatabaseTreeView.Nodes("customviews").Checked = True

        Dim tbindex As Integer = 0
        Dim customviewcount As Integer = 0
        Dim viewscount As Integer = 0
        For Each tb As DBTable In ActiveTables

            Dim tbnode As New TreeNode(tb.Name)
            ' All returns True for an empty list, so a table with no action pages is shown as
            ' checked.
            tbnode.Checked = tb.ActionPages.All(Function(ap As ActionPage) ap.Generate = True)


            ' Any type containing "table" is placed here, while views and custom views need an
            ' exact match. Types that match none of the three are not shown.
            If tb.Type.ToLower.Contains("table") Then
                tbnode.ImageIndex = 31

                DatabaseTreeView.Nodes("tables").Nodes.Add(tbnode)
                ' The node just added is fetched by a running counter. This works because the
                ' group was cleared above and only this branch adds to it.
                Dim dbtree = DatabaseTreeView.Nodes("tables").Nodes(tbindex)

                ' Tables excluded from generation are shown dark violet and italic, and their
                ' fields are not listed.
                If tb.GeneratePage = False Then
                    dbtree.ForeColor = Color.DarkViolet
                    dbtree.NodeFont = New Font(Me.Font.FontFamily, Font.Size, FontStyle.Italic)
                Else
                    ' A table without a primary key is still listed with its fields, but is marked
                    ' red and italic with a tooltip.
                    If tb.HasPrimaryKey = False Then
                        dbtree.ForeColor = Color.Red
                        dbtree.NodeFont = New Font(Me.Font.FontFamily, Font.Size, FontStyle.Italic)
                        dbtree.ToolTipText = "Table does not have primary key. EditPage and ViewPage may not be generated"
                    End If

                    Dim count As Integer = 0
                    For Each tablefield In tb.Fields
                        Dim fnode As New TreeNode(tablefield.FieldName)

                        If tablefield.PrimaryKey = True Then
                            fnode.ImageIndex = 30
                        Else
                            fnode.ImageIndex = 33
                        End If

                        dbtree.Nodes.Add(fnode)
                        ' Field nodes carry their TableField and table nodes carry their DBTable
                        ' in Tag, so code that handles the tree can reach the objects behind the
                        ' nodes.
                        dbtree.Nodes(count).Tag = tablefield
                        count = count + 1
                    Next
                End If


                dbtree.Tag = tb

                tbindex += 1
            ElseIf tb.Type.ToLower = "view" Then
                tbnode.ImageIndex = 31
                DatabaseTreeView.Nodes("views").Nodes.Add(tbnode)

                Dim dbtree = DatabaseTreeView.Nodes("views").Nodes(viewscount)

                If tb.GeneratePage = False Then
                    dbtree.ForeColor = Color.Red
                    dbtree.NodeFont = New Font(Me.Font.FontFamily, Font.Size, FontStyle.Italic)
                Else
                    ' A view is also flagged when its PrimaryKey name is empty, even if
                    ' HasPrimaryKey is set.
                    If tb.HasPrimaryKey = False Or tb.PrimaryKey = "" Then
                        dbtree.ForeColor = Color.Red
                        dbtree.NodeFont = New Font(Me.Font.FontFamily, Font.Size, FontStyle.Italic)
                        dbtree.ToolTipText = "View does not have any field set as primary key. You can right-click and set a field as the Primary Key otherwise view page may not be generated"
                    End If

                    Dim count As Integer = 0
                    For Each tablefield In tb.Fields
                        Dim fnode As New TreeNode(tablefield.FieldName)

                        If tablefield.PrimaryKey = True Then
                            fnode.ImageIndex = 30
                        Else
                            fnode.ImageIndex = 33
                        End If

                        dbtree.Nodes.Add(fnode)
                        dbtree.Nodes(count).Tag = tablefield
                        count = count + 1
                    Next
                End If


                dbtree.Tag = tb

                viewscount += 1
            ElseIf tb.Type.ToLower = "customview" Then
                tbnode.ImageIndex = 31

                DatabaseTreeView.Nodes("customviews").Nodes.Add(tbnode)

                Dim dbtree = DatabaseTreeView.Nodes("customviews").Nodes(customviewcount)
                ' Custom views get their Tag before the branch, so excluded ones carry the DBTable
                ' too.
                dbtree.Tag = tb

                If tb.GeneratePage = False Then
                    dbtree.ForeColor = Color.Red
                    dbtree.NodeFont = New Font(Me.Font.FontFamily, Font.Size, FontStyle.Italic)
                Else
                    Dim count As Integer = 0
                    For Each tablefield In tb.Fields
                        Dim fnode As New TreeNode(tablefield.FieldName)

                        If tablefield.PrimaryKey = True Then
                            fnode.ImageIndex = 30
                        Else
                            fnode.ImageIndex = 33
                        End If

                        dbtree.Nodes.Add(fnode)
                        dbtree.Nodes(count).Tag = tablefield
                        count = count + 1
                    Next
                End If

                customviewcount += 1
            End If
        Next

        DatabaseTreeView.Nodes("tables").Expand()
        DatabaseTreeView.Nodes("views").Expand()
        DatabaseTreeView.Nodes("customviews").Expand()
    End Sub

    ''' <summary>
    ''' Opens a separate connection to read a table's fields. A table with zero fields gets a
    ''' message naming it. On an exception the message is shown and the list held at that point is
    ''' returned, which is the empty one if the read itself failed.
    ''' </summary>
    Private Function LoadTableFields(table As DBTable) As List(Of TableField)
        Dim tableField = New List(Of TableField)

        Try

            Dim fieldsDB As iDB = GetSelectedDatabase()
            fieldsDB.Connect()
            tableField = fieldsDB.ExplainTablesFields(table)    ' GET RESULTS OF TABLE HERE 
            If tableField.Count = 0 Then
                MsgBox("No Fields In The Table " + table.Name) '//Will Be Used When a Fresh Database Is Used 
            End If


            fieldsDB.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return tableField
    End Function
    ''' <summary>
    ''' The column is bound to the property pname, and its items come from dsource. pname is also
    ''' the column's Name.
    ''' </summary>
    Public Function CreateDatagridComboBox(pname As String, dsource() As String) As DataGridViewComboBoxColumn
        Dim cmbBox As New DataGridViewComboBoxColumn()
        cmbBox.DataSource = dsource
        cmbBox.DataPropertyName = pname
        cmbBox.Name = pname

        Return cmbBox
    End Function

    ''' <summary>
    ''' The header falls back to pname when no header text is given.
    ''' </summary>
    Public Function CreateDatagridCheckBox(pname As String, Optional headertext As String = "") As DataGridViewCheckBoxColumn
        Dim chkBox As New DataGridViewCheckBoxColumn()
        chkBox.DataPropertyName = pname
        chkBox.Name = pname

        If headertext = "" Then
            chkBox.HeaderText = pname
        Else
            chkBox.HeaderText = headertext
        End If

        Return chkBox
    End Function

    ''' <summary>
    ''' Binds the column to the property pname and uses pname as the column's Name; no header text
    ''' is set here.
    ''' </summary>
    Public Function CreateDatagridTextBox(pname As String) As DataGridViewTextBoxColumn
        Dim txtBox As New DataGridViewTextBoxColumn()
        txtBox.DataPropertyName = pname
        txtBox.Name = pname

        Return txtBox
    End Function

End Class
