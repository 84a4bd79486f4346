' Builds SQL table and column statements for three dialects (MySQL-style with backticks,
' PostgreSQL and SQLite) from DBTable and TableField objects, and runs the project file explorer
' tab. The table builders keep only fields with a name, call the matching per-field builder, and
' join the results. Each field builder returns only the text that follows the column name. In the
' explorer, tree node tags hold DirectoryInfo objects, list item tags hold full path strings, and
' LabelProjectCurrentPath holds the last folder loaded or the item selected, which the up, import
' and edit handlers read back. It also loads locale phrases and event code samples from XML into
' shared collections, and rewrites page texts after the default language changes.
Imports System.IO
Imports System.Xml

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As OpenFileDialog

    ''' <summary>
    ''' The one editor dialog is reused for every edit, so EditCodeInternal sets its code, display
    ''' name and code type again each time before showing it. It must be assigned before any file is
    ''' edited.
    ''' </summary>
    Public WinCodeEditor As FormCodeEditor

    ''' <summary>
    ''' Builds a MySQL-style column fragment. For example, FieldType "varchar", Size "50",
    ''' DefaultValue "x", Null False, KeyType "UNIQUE" and FieldName "email" give " varchar (50)
    ''' DEFAULT 'x' NOT NULL  , UNIQUE (`email`) ".
    ''' </summary>
    Public Function CreateDbTableField(ByVal fd As TableField) As String
        Dim sqlQuery As String = ""
        sqlQuery += " " + fd.FieldType
        If fd.Size <> "" Then
            sqlQuery += " (" + fd.Size + ")"
        Else
            sqlQuery += " "
        End If

        If fd.DefaultValue <> "" Then
            ' CURRENT_TIMESTAMP is matched case-insensitively and written unquoted, so it stays a
            ' keyword. Any other default is wrapped in single quotes as a literal.
            If fd.DefaultValue.ToUpper = "CURRENT_TIMESTAMP" Then
                sqlQuery += " DEFAULT " + fd.DefaultValue
            Else
                sqlQuery += " DEFAULT '" + fd.DefaultValue + "'"
            End If
        End If

        ' Every column gets an explicit NULL or NOT NULL, and Null False means NOT NULL.
        If Not fd.Null Then
            sqlQuery += " NOT NULL "
        Else
            sqlQuery += " NULL "
        End If
        If fd.AutoIncrement = True Then
            sqlQuery += " auto_increment "
        End If

        ' Key types are matched exactly and case-sensitively, and any other value adds nothing.
        ' INDEX and UNIQUE start with a comma, which closes this column and adds a table-level
        ' clause inside the column list.
        If fd.KeyType <> "" Then
            If fd.KeyType = "INDEX" Then
                sqlQuery += " , INDEX (`" + fd.FieldName + "`) "
            ElseIf fd.KeyType = "PRIMARY" Then
                sqlQuery += " PRIMARY KEY "
            ElseIf fd.KeyType = "UNIQUE" Then
                sqlQuery += " , UNIQUE (`" + fd.FieldName + "`) "
            End If
        End If

        Return sqlQuery
    End Function
    ''' <summary>
    ''' MySQL's CHANGE COLUMN requires the type to be stated again. For example, table "users",
    ''' OldFieldName "name", FieldName "full_name", type "varchar" and size "100" give "ALTER TABLE
    ''' users CHANGE COLUMN `name` `full_name` varchar(100);".
    ''' </summary>
    Public Function RenameDBTableField(ByVal field As TableField) As String
        Dim fType As String = ""
        If field.Size = "" Then
            fType = field.FieldType
        Else
            fType = field.FieldType + "(" + field.Size + ")"
        End If
        Dim exec As String = "ALTER TABLE " + field.FieldTable.Name + " CHANGE COLUMN `" + field.OldFieldName + "` `" + field.FieldName + "` " + fType + ";"
        Return exec
    End Function

    Public Function DropDBTableFIeld(ByVal fd As TableField) As String

        Return "ALTER TABLE `" + fd.FieldTable.Name + "` DROP COLUMN `" + fd.FieldName + "`; "
    End Function
    Public Function DropDBTable(ByVal tb As DBTable) As String
        ' IF EXISTS makes dropping a table that is not there a no-op instead of an error.
        Return "DROP TABLE IF EXISTS `" + tb.Name + "`; "
    End Function

    ''' <summary>
    ''' Returns "" when no field has a name. Otherwise each field becomes "name fragment," and INDEX
    ''' keys are collected as separate CREATE INDEX statements, because PostgreSQL has no inline
    ''' index clause.
    ''' </summary>
    Public Function CreateDbTablePostgre(ByVal tb As DBTable) As String
        Dim myQuery As String = ""
        If tb.Fields.FindAll(Function(g) g.FieldName <> "").Count > 0 Then

            myQuery = "CREATE TABLE " + tb.Name + " ("
            Dim indexStatements As String = ""
            Dim flist As List(Of TableField) = tb.Fields.FindAll(Function(g) g.FieldName <> "")
            For Each fd As TableField In flist
                myQuery += fd.FieldName + " " + CreateDbTableFieldPostgre(fd) + ","
                If fd.KeyType = "INDEX" Then
                    indexStatements += "CREATE INDEX ON " + tb.Name + " (" + fd.FieldName + ");"
                End If

            Next fd
            ' Trim(",") strips commas from both ends. The string starts with CREATE, so only the
            ' separator after the last column is removed, even when that fragment ends in a space
            ' or a parenthesis.
            myQuery = myQuery.Trim(",")
            ' The CREATE INDEX statements follow the closing ");" because they need the table to
            ' exist first.
            myQuery += ");" + indexStatements
        End If
        Return myQuery

    End Function
    ''' <summary>
    ''' With AutoIncrement set, the type becomes serial and FieldType is not written, because serial
    ''' supplies its own sequence-backed integer.
    ''' </summary>
    Public Function CreateDbTableFieldPostgre(ByVal fd As TableField) As String
        Dim sqlQuery As String = ""
        If fd.AutoIncrement = True Then
            sqlQuery += " serial"
        Else
            sqlQuery += " " + fd.FieldType
        End If

        ' The size is left out when the type is "int" in any case, because PostgreSQL int takes no
        ' length. "INT" with Size "11" gives " INT ", while "varchar" with "50" gives " varchar
        ' (50)".
        If fd.Size <> "" And fd.FieldType.ToLower <> "int" Then
            sqlQuery += " (" + fd.Size + ")"
        Else
            sqlQuery += " "
        End If
        If fd.DefaultValue <> "" Then
            If fd.DefaultValue.ToUpper = "CURRENT_TIMESTAMP" Then
                sqlQuery += " DEFAULT " + fd.DefaultValue
            Else
                sqlQuery += " DEFAULT '" + fd.DefaultValue + "'"
            End If
        End If

        If Not fd.Null Then
            sqlQuery += " NOT NULL "
        Else
            sqlQuery += " NULL "
        End If

        If fd.KeyType <> "" Then
            If fd.KeyType = "INDEX" Then
                ' PostgreSQL has no inline INDEX clause; CreateDbTablePostgre adds a CREATE INDEX statement.
                sqlQuery += " "
            ElseIf fd.KeyType = "PRIMARY" Then
                sqlQuery += " PRIMARY KEY "
            ElseIf fd.KeyType = "UNIQUE" Then
                sqlQuery += " , UNIQUE (`" + fd.FieldName + "`) "
            End If
        End If

        Return sqlQuery
    End Function
    ''' <summary>
    ''' PostgreSQL renames and retypes in two statements. The second uses the new name, so it must
    ''' come after the rename. For example, users, name to full_name, varchar 100 gives "ALTER TABLE
    ''' users RENAME COLUMN name to full_name;ALTER TABLE users ALTER COLUMN full_name TYPE varchar
    ''' (100) ;".
    ''' </summary>
    Public Function RenameDBTableFIeldPostgre(ByVal field As TableField) As String
        Dim fType As String = field.FieldType
        If field.Size <> "" And field.FieldType.ToLower <> "int" Then
            fType += " (" + field.Size + ") "
        End If
        Dim query As String = "ALTER TABLE " + field.FieldTable.Name + " RENAME COLUMN " + field.OldFieldName + " to " + field.FieldName + ";"
        Dim query2 As String = "ALTER TABLE " + field.FieldTable.Name + " ALTER COLUMN " + field.FieldName + " TYPE " + fType + ";"

        Return query + query2
    End Function
    Public Function DropDBTableFIeldPostgre(ByVal fd As TableField) As String

        Return "ALTER TABLE `" + fd.FieldTable.Name + "` DROP COLUMN `" + fd.FieldName + "`; "
    End Function
    Public Function DropDBTablePostgre(ByVal tb As DBTable) As String
        Return "DROP TABLE IF EXISTS `" + tb.Name + "`; "
    End Function


    Public Function AlterTableFieldsSqlite(ByVal tb As DBTable) As String
        Dim myQuery As String = ""
        Dim indexStatements As String = ""
        If tb.Fields.FindAll(Function(g) g.FieldName <> "").Count > 0 Then

            myQuery = "CREATE TABLE `" + tb.Name + "` ("
            Dim flist As List(Of TableField) = tb.Fields.FindAll(Function(g) g.FieldName <> "")
            For Each fd As TableField In flist


            Next fd
            myQuery = myQuery.Trim(",")
            myQuery += ");" + indexStatements
        End If
        Return myQuery

    End Function
    ''' <summary>
    ''' SQLite columns carry no inline UNIQUE clause. Uniqueness comes from named indexes that are
    ''' created after the table, and those indexes are named from the field alone, so field email
    ''' gives `email_unique`.
    ''' </summary>
    Public Function CreateDbTableSqlite(ByVal tb As DBTable) As String
        Dim myQuery As String = ""
        Dim indexStatements As String = ""
        If tb.Fields.FindAll(Function(g) g.FieldName <> "").Count > 0 Then

            myQuery = "CREATE TABLE `" + tb.Name + "` ("
            Dim flist As List(Of TableField) = tb.Fields.FindAll(Function(g) g.FieldName <> "")
            For Each fd As TableField In flist
                myQuery += fd.FieldName + " " + CreateDbTableFieldSqlite(fd) + ","
                ' The drop is emitted for every named field, not only UNIQUE ones. This removes an
                ' index of that name that is left over from an earlier run before it is recreated.
                indexStatements += "DROP INDEX IF EXISTS `" & fd.FieldName & "_unique`;"

                If fd.KeyType = "UNIQUE" Then
                    indexStatements += "CREATE UNIQUE INDEX `" & fd.FieldName & "_unique` ON " + tb.Name + "  (`" & fd.FieldName & "`);"
                End If
            Next fd
            myQuery = myQuery.Trim(",")
            myQuery += ");" + indexStatements
        End If

        Return myQuery
    End Function
    Public Function CreateDbTableFieldSqlite(ByVal fd As TableField) As String
        Dim sqlQuery As String = ""
        ' The type is uppercased and every "INT" inside it is replaced, so "int" becomes
        ' "INTEGER". Auto-increment columns are forced to INTEGER because SQLite allows
        ' AUTOINCREMENT only on an INTEGER PRIMARY KEY.
        Dim fType As String = fd.FieldType.ToUpper.Replace("INT", "INTEGER")
        If fd.AutoIncrement = True Then
            fType = "INTEGER"
        End If

        sqlQuery += " " + fType
        ' SQLite output never carries the size, because both branches append the same space.
        If fd.Size <> "" Then

            sqlQuery += " "
        Else
            sqlQuery += " "
        End If
        If fd.DefaultValue <> "" Then
            If fd.DefaultValue.ToUpper = "CURRENT_TIMESTAMP" Then
                sqlQuery += " DEFAULT " + fd.DefaultValue
            Else
                sqlQuery += " DEFAULT '" + fd.DefaultValue + "'"
            End If
        End If

        If Not fd.Null Then
            sqlQuery += " NOT NULL "
        Else
            sqlQuery += " NULL "
        End If

        ' PRIMARY KEY is written before AUTOINCREMENT, the order SQLite requires for these two
        ' words.
        If fd.KeyType = "PRIMARY" Then
            sqlQuery += " PRIMARY KEY "
        End If
        If fd.AutoIncrement Then
            sqlQuery += " AUTOINCREMENT "
        End If

        Return sqlQuery
    End Function

    Public Function DropDBTableSqlite(ByVal tb As DBTable) As String
        Return "DROP TABLE IF EXISTS `" + tb.Name + "`; "
    End Function

    ''' <summary>
    ''' Tab 2 rebinds the editor code and publishes. Tab 1 enables the dashboard toolbar only when
    ''' login is configured with a role permission type other than None, then sets up the designer
    ''' components. Tab 3 shows the explorer.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles TabControlWholePage.Selected
        If e.TabPageIndex = 2 Then
            BindPageEditorCode()
            StartProjectPublish(True)
        ElseIf e.TabPageIndex = 1 Then

            If LoginRegistrationConfig.isConfigured And LoginRegistrationConfig.RolePermType <> RolePermType.None Then

                ToolStripDashboard.Enabled = True
                LabelDashboardStatus.Text = "Role Base Multi Dashboards: "


            Else
                ToolStripDashboard.Enabled = False
                LabelDashboardStatus.Text = "Set roles to enable multi dashboards"

            End If


            SetDesignerPagesComponent()

        ElseIf e.TabPageIndex = 3 Then
            ' The tree can only be filled from a published project folder that exists, so
            ' otherwise the project is published first instead of listing the directory.
            If Not (IsProjectPublished And My.Computer.FileSystem.DirectoryExists(ProjectDir)) Then
                BindPageEditorCode()

                StartProjectPublish(True)
            Else
                BindPageEditorCode()

                PopulateProjectDirectoryStructure()
            End If

        Else

        End If


    End Sub

    ''' <summary>
    ''' Reloads the whole directory tree at once: the root node shows the full path, and every
    ''' node's Tag is a DirectoryInfo that the click handler reads back.
    ''' </summary>
    Public Sub PopulateProjectDirectoryStructure()

        TreeViewProjectDirectory.Nodes.Clear()
        ListViewDirectoryExplorer.View = View.List

        Dim treenode As TreeNode
        Dim dir As DirectoryInfo = New DirectoryInfo(ProjectDir)


        If dir.Exists Then
            'Create a new TreeNode using the directory information.
            treenode = New TreeNode(dir.FullName)
            'add the created node to the tag property of the main treenode
            treenode.Tag = dir
            'Call the GetDirectories function (see details below) to load child nodes
            GetDirectories(dir.GetDirectories(), treenode)
            'Finally add the main root treenode to the TreeView
            TreeViewProjectDirectory.Nodes.Add(treenode)
        End If


        ' Expands only the root, so its first level of folders shows and deeper levels stay
        ' collapsed.
        TreeViewProjectDirectory.Nodes(0).Expand()
    End Sub
    ''' <summary>
    ''' Walks the folders depth-first and recurses only when a folder has subfolders. Each child is
    ''' built in full before it is added to its parent.
    ''' </summary>
    Private Sub GetDirectories(ByVal subDirs() As DirectoryInfo, ByVal nodeToAddTo As TreeNode)
        Dim aNode As TreeNode
        Dim subSubDirs As DirectoryInfo()
        Dim subDir As DirectoryInfo
        For Each subDir In subDirs
            aNode = New TreeNode(subDir.Name, 0, 0)
            aNode.Tag = subDir
            aNode.ImageKey = "folder"
            subSubDirs = subDir.GetDirectories()
            If subSubDirs.Length <> 0 Then
                GetDirectories(subSubDirs, aNode)
            End If
            nodeToAddTo.Nodes.Add(aNode)
        Next
    End Sub

    Private Sub TreeViewProjectDirectory_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeViewProjectDirectory.NodeMouseClick
        ' Every tree node gets a DirectoryInfo Tag from PopulateProjectDirectoryStructure or
        ' GetDirectories, so the cast matches what was stored.
        Dim newSelected As DirectoryInfo = CType(e.Node.Tag, DirectoryInfo)
        LoadExplorerItems(newSelected)
    End Sub

    ''' <summary>
    ''' Goes up one level from the label's path. Because selecting a list item puts a file path in
    ''' the label, a selected "proj\css\a.css" loads "proj\css". At a drive root Parent is Nothing
    ''' and nothing happens.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim str As String = LabelProjectCurrentPath.Text
            If str <> "" Then
                Dim di As DirectoryInfo = New DirectoryInfo(str)
                If Not di.Parent Is Nothing Then

                    Dim ParentFolder As String = di.Parent.FullName
                    Dim di2 As DirectoryInfo = New DirectoryInfo(ParentFolder)
                    LoadExplorerItems(di2)

                End If


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists folders first with image 15, then files. Item tags hold full path strings, unlike the
    ''' DirectoryInfo tags in the tree, and each item gets a kind subitem and a last-access date
    ''' subitem.
    ''' </summary>
    Private Sub LoadExplorerItems(ByVal nodeDirInfo As DirectoryInfo)
        ListViewDirectoryExplorer.Items.Clear()

        Dim item As ListViewItem = Nothing
        Dim subItems As ListViewItem.ListViewSubItem()
        For Each dir As DirectoryInfo In nodeDirInfo.GetDirectories()
            item = New ListViewItem(dir.Name, 15)

            item.Tag = dir.FullName

            subItems = New ListViewItem.ListViewSubItem() {New ListViewItem.ListViewSubItem(item, "Directory"),
        New ListViewItem.ListViewSubItem(item, dir.LastAccessTime.ToShortDateString())}

            item.SubItems.AddRange(subItems)
            ListViewDirectoryExplorer.Items.Add(item)
        Next
        For Each file As FileInfo In nodeDirInfo.GetFiles()
            ' The extension is lowercased with its dot removed, so "Index.HTML" gives "html" and
            ' image 14, the same image as php. Any extension not listed, such as "htm", gets image
            ' 10.
            Dim ExtName As String = file.Extension.ToLower.Replace(".", "")
            Dim aimage As Integer = 10
            If ExtName = "php" Then
                aimage = 14
            ElseIf ExtName = "css" Then
                aimage = 1
            ElseIf ExtName = "js" Then
                aimage = 5
            ElseIf ExtName = "png" Then
                aimage = 7
            ElseIf ExtName = "jpg" Then
                aimage = 4
            ElseIf ExtName = "gif" Then
                aimage = 3
            ElseIf ExtName = "txt" Then
                aimage = 9
            ElseIf ExtName = "pdf" Then
                aimage = 6
            ElseIf ExtName = "html" Then
                aimage = 14

            Else
                aimage = 10
            End If
            item = New ListViewItem(file.Name, aimage)

            item.Tag = file.FullName

            subItems = New ListViewItem.ListViewSubItem() {New ListViewItem.ListViewSubItem(item, "File"),
        New ListViewItem.ListViewSubItem(item, file.LastAccessTime.ToShortDateString())}

            item.SubItems.AddRange(subItems)
            ListViewDirectoryExplorer.Items.Add(item)
        Next


        ListViewDirectoryExplorer.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ' The label is updated last, so the up button and file import work from this folder until
        ' a list item is selected.
        LabelProjectCurrentPath.Text = nodeDirInfo.FullName

    End Sub

    Private Sub ListViewDirectoryExplorer_DoubleClick(sender As Object, e As EventArgs) Handles ListViewDirectoryExplorer.DoubleClick
        If ListViewDirectoryExplorer.SelectedItems.Count > 0 Then


            ' The Tag is an Object holding a string, so this relies on implicit conversion. A
            ' folder path opens in the list, and a file path goes to the internal editor.
            Dim FilePath As String = ListViewDirectoryExplorer.SelectedItems(0).Tag
            If Directory.Exists(FilePath) Then
                Dim di2 As DirectoryInfo = New DirectoryInfo(FilePath)
                LoadExplorerItems(di2)
            Else
                If File.Exists(FilePath) Then
                    EditCodeInternal(FilePath)
                End If
            End If
        End If


    End Sub

    Private Sub ListViewDirectoryExplorer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewDirectoryExplorer.SelectedIndexChanged
        If ListViewDirectoryExplorer.SelectedItems.Count > 0 Then
            ' The label can hold a file path from here, which is why the import and up handlers
            ' accept either a file or a folder path.
            LabelProjectCurrentPath.Text = ListViewDirectoryExplorer.SelectedItems(0).Tag
        End If
    End Sub

    ''' <summary>
    ''' The file is read into the editor before the extension is checked, so image files are read as
    ''' text too but are then handed to their default program instead of the editor.
    ''' </summary>
    Public Sub EditCodeInternal(ByVal Filepath As String)
        LoadPublishFiles()
        Dim filecontent As String = File.ReadAllText(Filepath)

        WinCodeEditor.EditorCode = filecontent
        WinCodeEditor.EditorPropertyDisplayName = "File"
        ' The extension is the text after the last dot. Given "Logo.PNG" it is "png". With no dot,
        ' LastIndexOf returns -1, so the whole lowercased path is used.
        Dim ext As String = Filepath.ToLower.Substring(Filepath.LastIndexOf(".") + 1)
        If ext = "png" Or ext = "jpg" Or ext = "gif" Or ext = "ico" Or ext = "jpeg" Or ext = "bmp" Or ext = "svg" Then
            Process.Start(Filepath)

        Else

            ' The wait cursor is reset on every way out below: cancel, declining the prompt, and
            ' after saving.
            Me.Cursor = Cursors.AppStarting
            WinCodeEditor.CodeType = ext
            If WinCodeEditor.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim infile As FileInfo = New FileInfo(Filepath)
                ' Only after the user accepts the edit is the file matched against the publish
                ' list. Declining the prompt returns before the write, so the edited text is
                ' discarded.
                Dim fp As ProjectFilePublish = SystemConfig.PublishProjectFilesList.FirstOrDefault(Function(f) FilePublishMatch(f, infile))
                If fp IsNot Nothing Then
                    If MsgBox("""" + infile.Name + """ is a project  generated file. Editing file manually will make the file not to be published again. " + vbCrLf + vbCrLf + " Do you want to continue editing file manually ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                End If


                WriteProjectFile(Filepath, WinCodeEditor.EditorCode)
                ' Clearing Publish keeps later publishing from overwriting the manual edit. It is
                ' cleared after the write, which a cleared flag would skip.
                If fp IsNot Nothing Then fp.Publish = False
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        End If


    End Sub
    ''' <summary>
    ''' Opens the selected file in the internal editor. Folders fail the File.Exists test and are
    ''' ignored.
    ''' </summary>
    Private Sub ToolStripButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton25.Click
        If ListViewDirectoryExplorer.SelectedItems.Count > 0 Then
            Dim FilePath As String = ListViewDirectoryExplorer.SelectedItems(0).Tag.ToString()
            If File.Exists(FilePath) Then
                EditCodeInternal(FilePath)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the selected file in its default external program. Unlike EditCodeInternal, the
    ''' Publish flag is cleared as soon as the user agrees, before the program starts.
    ''' </summary>
    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        If ListViewDirectoryExplorer.SelectedItems.Count > 0 Then
            Dim FilePath As String = ListViewDirectoryExplorer.SelectedItems(0).Tag.ToString()
            If File.Exists(FilePath) Then
                LoadPublishFiles()


                Dim infile As FileInfo = New FileInfo(FilePath)
                Dim fp As ProjectFilePublish = SystemConfig.PublishProjectFilesList.FirstOrDefault(Function(f) FilePublishMatch(f, infile))
                If fp IsNot Nothing Then
                    If MsgBox("""" + infile.Name + """ is a project  generated file. Editing file manually will make the file not to be published. " + vbCrLf + vbCrLf + " Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return
                    End If
                    fp.Publish = False
                End If


                Process.Start(FilePath)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen files into a folder taken from the label. A file path gives its folder, a
    ''' folder path gives itself, and anything else gives ProjectDir.
    ''' </summary>
    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton22.Click

        Dim DestinpathDirectory As String = ""
        Try
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                If File.Exists(LabelProjectCurrentPath.Text) Then
                    Dim fileinfo As FileInfo = New FileInfo(LabelProjectCurrentPath.Text)
                    DestinpathDirectory = fileinfo.DirectoryName
                ElseIf Directory.Exists(LabelProjectCurrentPath.Text) Then
                    DestinpathDirectory = LabelProjectCurrentPath.Text
                Else
                    DestinpathDirectory = ProjectDir
                End If


                For Each FilePath As String In OpenFileDialog1.FileNames
                    ' Each file keeps its name in the destination folder, so two chosen files with
                    ' the same name target the same path.
                    Dim destPath As String = IO.Path.Combine(DestinpathDirectory, IO.Path.GetFileName(FilePath))
                    If File.Exists(destPath) Then
                        If MsgBox("""" + FilePath + """ already exit." + vbCrLf + vbCrLf + "Do you want to overwrite file", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            ' An existing file is overwritten only after a Yes, using the system
                            ' copy dialogs, and if the user cancels there the copy is skipped
                            ' without an exception.
                            My.Computer.FileSystem.CopyFile(
                    FilePath,
                    destPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                        End If


                    Else
                        My.Computer.FileSystem.CopyFile(
                        FilePath,
                    destPath, True)
                    End If

                Next
                Dim di2 As DirectoryInfo = New DirectoryInfo(DestinpathDirectory)
                LoadExplorerItems(di2)
            End If



        Catch ex As Exception
            MsgBox(ex.Message)
            ' After a failure the destination is listed again, so files copied before the error
            ' appear.
            If DestinpathDirectory <> "" AndAlso Directory.Exists(DestinpathDirectory) Then
                LoadExplorerItems(New DirectoryInfo(DestinpathDirectory))
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads Locale.xml by plain concatenation, so SystemSampleCodesDirectory must end with a path
    ''' separator. DefaultLanguagePhrases is cleared here but only refilled by
    ''' SetDefaultLanguagePhrases, which must be called afterwards.
    ''' </summary>
    Private Sub SetProjectLanguageStructure()


        Try
            Dim xmldoc As XmlDocument
            Dim xmlelem As XmlElement
            xmldoc = New XmlDocument()
            xmldoc.Load(SystemSampleCodesDirectory + "Locale.xml")
            CodeLang.Clear()
            DefaultLanguagePhrases.Clear()

            ' Each child of the first "languages" element names a language. For each language,
            ' every child of the first "phrases" element is read again, so every language gets one
            ' entry per phrase, in the same order.
            For Each xmlelem In xmldoc.GetElementsByTagName("languages").Item(0).ChildNodes
                Dim lang As String = xmlelem.InnerText

                Dim langPhrses As List(Of AppLanguagePhrase) = New List(Of AppLanguagePhrase)
                For Each xe As XmlElement In xmldoc.GetElementsByTagName("phrases").Item(0).ChildNodes
                    Dim id As String = ""
                    Dim desc As String = ""
                    Dim name As String = ""
                    If xe.HasAttribute("desc") Then
                        desc = xe.GetAttribute("desc")

                    End If
                    If xe.HasAttribute("id") Then
                        id = xe.GetAttribute("id")


                    End If
                    If xe.HasAttribute("name") Then
                        name = xe.GetAttribute("name")

                    End If
                    Dim phrase As String = ""
                    ' The phrase is the child element whose tag is the language name lowercased,
                    ' so "English" reads <english>. If that child is missing, the phrase is "" and
                    ' the entry is still added.
                    If xe(lang.ToLower) IsNot Nothing Then
                        phrase = xe(lang.ToLower).InnerText
                    End If

                    langPhrses.Add(New AppLanguagePhrase(phrase, id, name, desc))

                Next xe


                CodeLang.Add(lang, langPhrses)

            Next xmlelem


        Catch ex As Exception
            ' Any failure, such as a missing file or element or a child that is not an element, is
            ' only shown. The collections keep whatever was added before it.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each child of the first "events" element becomes a label/value pair: its name attribute, or
    ''' "" if it has none, and its inner text as the code. SetClientEventsStructure below does the
    ''' same for client events from ClientEvents.xml.
    ''' </summary>
    Private Sub SetServerEventsStructure()


        Try
            Dim xmldoc As XmlDocument
            xmldoc = New XmlDocument()
            xmldoc.Load(SystemSampleCodesDirectory + "ServerEvents.xml")
            CodeServerEvents.Clear()

            For Each xe As XmlElement In xmldoc.GetElementsByTagName("events").Item(0).ChildNodes
                Dim code As String = xe.InnerText
                Dim eventname As String = xe.GetAttribute("name")

                CodeServerEvents.Add(New LabelValue(eventname, code, ""))
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub SetClientEventsStructure()


        Try
            Dim xmldoc As XmlDocument
            xmldoc = New XmlDocument()
            xmldoc.Load(SystemSampleCodesDirectory + "ClientEvents.xml")
            CodeClientEvents.Clear()

            For Each xe As XmlElement In xmldoc.GetElementsByTagName("events").Item(0).ChildNodes
                Dim code As String = xe.InnerText
                Dim eventname As String = xe.GetAttribute("name")

                CodeClientEvents.Add(New LabelValue(eventname, code, ""))
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' CodeLang must already hold SystemConfig.DefaultLanguage, so SetProjectLanguageStructure has
    ''' to run first. The result maps each phrase name to its text.
    ''' </summary>
    Public Sub SetDefaultLanguagePhrases()
        DefaultLanguagePhrases.Clear()
        Dim langPhrses As List(Of AppLanguagePhrase) = CodeLang.Item(SystemConfig.DefaultLanguage)
        For Each lp As AppLanguagePhrase In langPhrses
            DefaultLanguagePhrases.Add(lp.Name, lp.Phrase)
        Next
    End Sub
    ''' <summary>
    ''' After the default language changed: the texts of the tables, their pages and the pages' header and button
    ''' components that still hold a phrase of the previous language (previous, name to phrase) take the phrase
    ''' of the same name in the default language, as a project connected in that language gets them.
    ''' </summary>
    Public Sub TranslatePageTexts(previous As Hashtable)
        For Each tb As DBTable In ActiveTables
            Dim texts As New Dictionary(Of String, String)
            For Each name As String In previous.Keys
                ' The table label is substituted into both sides, so texts already expanded for
                ' this table still match. With label "Orders", an old "{TableDisplayLabel} List"
                ' and a new "{TableDisplayLabel} Liste" map "Orders List" to "Orders Liste". When
                ' two names give the same old text, the first one kept wins.
                Dim was As String = CStr(previous(name)).Replace("{TableDisplayLabel}", tb.DisplayLabel)
                If DefaultLanguagePhrases.ContainsKey(name) AndAlso Not texts.ContainsKey(was) Then texts(was) = CStr(DefaultLanguagePhrases(name)).Replace("{TableDisplayLabel}", tb.DisplayLabel)
            Next
            Dim parts As New List(Of Object) From {tb}
            For Each page As ActionPage In tb.ActionPages
                ' The ?. operator yields Nothing for pages without that property object, and the
                ' Where below drops those entries. The components are collected two levels deep
                ' inside each view component.
                parts.AddRange({page, page.ListPageProperty, page.ListPageProperty?.TableTemplateOptions, page.ViewPageProperty, page.ViewPageProperty?.TableTemplateProperty, page.AddPageProperty, page.EditPageProperty, page.DeletePageProperty})
                parts.AddRange(page.ViewComponents.SelectMany(Function(s) s.Components).SelectMany(Function(c) c.Components).Select(Function(d) d.Component))
            Next
            For Each part In parts.Where(Function(o) o IsNot Nothing)
                ' Reflection edits only writable, non-indexed string properties named PageTitle,
                ' ending in Text, or containing Message. A value changes only when it exactly
                ' equals an old phrase, so texts the user has changed stay as they are.
                For Each prop In part.GetType.GetProperties.Where(Function(p) p.PropertyType Is GetType(String) AndAlso p.CanWrite AndAlso p.GetIndexParameters.Length = 0 AndAlso (p.Name = "PageTitle" OrElse p.Name.EndsWith("Text") OrElse p.Name.Contains("Message")))
                    Dim value = CStr(prop.GetValue(part))
                    If value IsNot Nothing AndAlso texts.ContainsKey(value) Then prop.SetValue(part, texts(value))
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Looks the name up in DefaultLanguagePhrases, so SetDefaultLanguagePhrases must have filled
    ''' it first.
    ''' </summary>
    Public Function GetPhraseText(ByVal key As String) As String
        Return DefaultLanguagePhrases(key)
    End Function

End Class
