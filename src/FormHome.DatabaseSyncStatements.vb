Partial Public Class FormHome
    Inherits Form

    ''' <summary>
    ''' Compares the design tables with ActiveTables and builds MySQL statements for each
    ''' difference, then runs them in batches.
    ''' </summary>
    Public Sub MySqlDBSYnc(UnSyncTbs As List(Of DBTable))
        ' With no live tables the database counts as new. Every design table is created, and
        ' nothing is dropped or renamed.
        If ActiveTables.Count > 0 Then
            For Each UNT In UnSyncTbs
                Dim ActiveTb = ActiveTables.FirstOrDefault(Function(f) f.Name = UNT.Name)
                If ActiveTb IsNot Nothing Then 'means table exists 
                    'check all fields
                    Dim DatafieldsList = UNT.Fields.FindAll(Function(f) f.FieldName <> "")
                    ' Fields with a blank name are ignored throughout.
                    For Each DataF In DatafieldsList
                        Dim ActF = ActiveTb.Fields.FirstOrDefault(Function(f) f.FieldName = DataF.FieldName)
                        If ActF IsNot Nothing Then
                            'field exists.... chexk difference 
                            Dim AlterQuery = ""
                            ' VB And does not short-circuit, so every property is compared each
                            ' time.
                            If ActF.FieldType = DataF.FieldType And ActF.Size = DataF.Size And ActF.Null = DataF.Null And ActF.AutoIncrement = DataF.AutoIncrement And ActF.DefaultValue = DataF.DefaultValue Then
                                'same
                                AlterQuery = ""
                            Else
                                If DataF.Size = "" Then
                                    AlterQuery &= " " & DataF.FieldType
                                Else
                                    AlterQuery &= " " & DataF.FieldType + "(" + DataF.Size + ")"
                                End If

                                If ActF.DefaultValue <> DataF.DefaultValue Then
                                    ' CURRENT_TIMESTAMP stays unquoted so the database evaluates
                                    ' it. Every other default is quoted as a literal, e.g. 0
                                    ' becomes DEFAULT '0'.
                                    If DataF.DefaultValue = "CURRENT_TIMESTAMP" Then
                                        AlterQuery &= " DEFAULT " & DataF.DefaultValue
                                    Else
                                        AlterQuery &= " DEFAULT '" & DataF.DefaultValue & "'"
                                    End If

                                End If
                                If ActF.Null <> DataF.Null Then
                                    If DataF.Null = False Then
                                        AlterQuery &= " NOT NULL "
                                    Else
                                        AlterQuery &= " NULL "
                                    End If
                                End If

                            End If
                            If ActF.AutoIncrement <> DataF.AutoIncrement And DataF.AutoIncrement = True Then
                                AlterQuery &= " auto_increment "
                            End If


                            If ActF.KeyType <> DataF.KeyType Then
                                If DataF.KeyType = "INDEX" Then
                                    AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` ADD  INDEX (`" & DataF.FieldName & "`);"
                                ElseIf DataF.KeyType = "PRIMARY" Then
                                    ' A table can hold only one primary key, so the existing one
                                    ' is dropped before the new one is added.
                                    If ActiveTb.HasPrimaryKey And ActiveTb.PrimaryKey <> "" Then
                                        AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` DROP PRIMARY KEY; ALTER TABLE `" & ActiveTb.Name & "` Add PRIMARY KEY (" + DataF.FieldName + ");"
                                    Else
                                        AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` Add PRIMARY KEY (`" + DataF.FieldName + "`);"
                                    End If

                                ElseIf DataF.KeyType = "UNIQUE" Then
                                    AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` ADD UNIQUE (`" & DataF.FieldName & "`);"
                                End If
                            End If
                            If AlterQuery <> "" Then
                                ' Each MODIFY COLUMN is put in front of everything queued so far,
                                ' so column definition changes run before the index and key
                                ' statements gathered for earlier fields.
                                AllAlterCommand = "ALTER TABLE `" + ActiveTb.Name + "` MODIFY COLUMN  `" + ActF.FieldName + "` " & AlterQuery & ";" & AllAlterCommand 'order of fields might be affected
                            End If

                        Else
                            ' field doesnot exists 
                            'is this field is in renaming list
                            If Renamefieldlist.Contains(DataF) = False Then
                                'check is there any other field witht his name ( case where we change these fields attributes and move to another table)) then no need
                                If ActiveTb.Fields.Exists(Function(g) g.FieldName = DataF.FieldName) = False Then
                                    'not exists here , we have to create field 
                                    AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` ADD COLUMN  `" + DataF.FieldName + "` " & CreateDbTableField(DataF) & ";"
                                End If

                            Else
                                'first find in which table its stored 
                                Dim OldDataf = ActiveTb.Fields.FirstOrDefault(Function(g) g.FieldName = DataF.OldFieldName) ' a renamed field is found under its old name
                                If OldDataf IsNot Nothing Then
                                    AllRenameFieldCommand &= RenameDBTableField(DataF)
                                End If
                            End If

                        End If
                    Next

                    'check fields to drop from table 
                    For Each cdf In ActiveTb.Fields
                        ' A live column is kept when the design table or the field rename list has
                        ' a field of that name. Otherwise it is dropped.
                        Dim inDesign As Boolean = UNT.Fields.Exists(Function(g) g.FieldName = cdf.FieldName)
                        Dim isRenamed As Boolean = Renamefieldlist.Exists(Function(g) g.OldFieldName = cdf.FieldName)
                        If inDesign = False And isRenamed = False Then
                            AllDropTableFieldCommand &= DropDBTableFIeld(cdf)
                        End If
                    Next


                Else ' table does not exists'

                    'check if table is a renamed one
                    If Renametablelist.Exists(Function(f) f.Value = UNT.Name) = False Then
                        'create the table as it is 
                        AllCreateTableCommand &= CreateDbTable(UNT)
                    End If

                End If
            Next

            'check for table to drop 
            For Each df In ActiveTables
                ' Only entries whose type text contains "table" (any case) can be dropped. All
                ' other entries are never dropped.
                If df.Type.ToLower.Contains("table") Then
                    Dim designTable = UnSyncTbs.FirstOrDefault(Function(gds) gds.Name = df.Name)
                    ' Label is the current name and Value the new name, as in the RENAME
                    ' statements below. A table that is about to be renamed is not dropped.
                    Dim isRenamed As Boolean = Renametablelist.Exists(Function(g) g.Label = df.Name)
                    If designTable Is Nothing And isRenamed = False Then
                        'drop the table from database as it is removed from project too
                        AllDropTableCommand &= DropDBTable(df)
                    End If
                End If
            Next
            If Renametablelist.Count > 0 Then
                For Each irm In Renametablelist
                    If irm.Label <> "" And irm.Value <> "" Then
                        RenameAllDropTableCommand &= "RENAME TABLE `" + irm.Label + "` TO `" + irm.Value + "`;"
                    End If
                Next
            End If

        Else 'create all tables if databse is new 
            For Each nt In UnSyncTbs
                AllCreateTableCommand &= CreateDbTable(nt)
            Next

        End If

        ' The batches run in a fixed order: table renames, table drops, table creates, field
        ' renames, field drops, then alters. Renames go first so later statements find tables
        ' under their new names.
        If RenameAllDropTableCommand <> "" Then
            ExecuteNoneQuery(RenameAllDropTableCommand)
        End If
        'execute all drop table command
        If AllDropTableCommand <> "" Then
            ExecuteNoneQuery(AllDropTableCommand)
        End If
        'execute all create command
        If AllCreateTableCommand <> "" Then
            ExecuteNoneQuery(AllCreateTableCommand)
        End If
        If AllRenameFieldCommand <> "" Then
            ExecuteNoneQuery(AllRenameFieldCommand)
        End If
        'execute all drop command
        If AllDropTableFieldCommand <> "" Then
            ExecuteNoneQuery(AllDropTableFieldCommand)
        End If
        If AllAlterCommand <> "" Then
            ExecuteNoneQuery(AllAlterCommand)
        End If
    End Sub
    ''' <summary>
    ''' PostgreSQL version of MySqlDBSYnc. It uses ALTER COLUMN ... TYPE and SERIAL and relies on
    ''' ExecuteNoneQuery to remove backticks.
    ''' </summary>
    Public Sub PostgresDBSYnc(UnSyncTbs As List(Of DBTable))
        If ActiveTables.Count > 0 Then
            For Each UNT In UnSyncTbs
                Dim ActiveTb = ActiveTables.FirstOrDefault(Function(f) f.Name = UNT.Name)
                If ActiveTb IsNot Nothing Then 'means table exists 
                    'check all fields
                    Dim DatafieldsList = UNT.Fields.FindAll(Function(f) f.FieldName <> "")
                    For Each DataF In DatafieldsList
                        Dim ActF = ActiveTb.Fields.FirstOrDefault(Function(f) f.FieldName = DataF.FieldName)
                        If ActF IsNot Nothing Then
                            'field exists.... chexk difference 
                            Dim AlterQuery = ""
                            If ActF.FieldType = DataF.FieldType And ActF.Size = DataF.Size And ActF.Null = DataF.Null And ActF.AutoIncrement = DataF.AutoIncrement And ActF.DefaultValue = DataF.DefaultValue Then
                                'same
                                AlterQuery = ""
                            Else
                                ' For auto-increment the column gets SERIAL instead of a TYPE
                                ' clause.
                                If DataF.AutoIncrement = True Then
                                    AlterQuery &= " SERIAL "
                                Else
                                    If DataF.Size = "" And DataF.FieldType.ToLower <> "int" Then
                                        AlterQuery &= " TYPE " & DataF.FieldType
                                    Else
                                        AlterQuery &= " TYPE " & DataF.FieldType + "(" + DataF.Size + ")"
                                    End If
                                End If

                                If ActF.DefaultValue <> DataF.DefaultValue Then
                                    If DataF.DefaultValue = "CURRENT_TIMESTAMP" Then
                                        AlterQuery &= " DEFAULT " & DataF.DefaultValue
                                    Else
                                        AlterQuery &= " DEFAULT '" & DataF.DefaultValue & "'"
                                    End If

                                End If
                                If ActF.Null <> DataF.Null Then
                                    If DataF.Null = False Then
                                        AlterQuery &= " NOT NULL "
                                    Else
                                        AlterQuery &= " NULL "
                                    End If
                                End If

                            End If
                            If ActF.KeyType <> DataF.KeyType Then
                                If DataF.KeyType = "INDEX" Then
                                    ' Backtick quoting is kept here. It is removed in
                                    ' ExecuteNoneQuery before the statement is sent to PostgreSQL.
                                    AllAlterCommand &= "CREATE INDEX ON `" + ActiveTb.Name + "` (`" & DataF.FieldName & "`);"
                                ElseIf DataF.KeyType = "PRIMARY" Then
                                    If ActiveTb.HasPrimaryKey And ActiveTb.PrimaryKey <> "" Then
                                        AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` DROP PRIMARY KEY; ALTER TABLE `" & ActiveTb.Name & "` Add PRIMARY KEY (" + DataF.FieldName + ");"
                                    Else
                                        AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` Add PRIMARY KEY (`" + DataF.FieldName + "`);"
                                    End If

                                ElseIf DataF.KeyType = "UNIQUE" Then
                                    AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` ADD UNIQUE (`" & DataF.FieldName & "`);"
                                End If
                            End If
                            If AlterQuery <> "" Then
                                AllAlterCommand = "ALTER TABLE `" + ActiveTb.Name + "` ALTER COLUMN  `" + ActF.FieldName + "` " & AlterQuery & ";" & AllAlterCommand
                            End If

                        Else
                            ' field doesnot exists 
                            'is this field is in renaming list
                            If Renamefieldlist.Contains(DataF) = False Then
                                'check is there any other field witht his name ( case where we change these fields attributes and move to another table)) then no need
                                If ActiveTb.Fields.Exists(Function(g) g.FieldName = DataF.FieldName) = False Then
                                    'not exists here , we have to create field 
                                    AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` ADD COLUMN  `" + DataF.FieldName + "` " & CreateDbTableField(DataF) & ";"
                                End If

                            Else
                                'first find in which table its stored 
                                Dim OldDataf = ActiveTb.Fields.FirstOrDefault(Function(g) g.FieldName = DataF.OldFieldName) ' a renamed field is found under its old name
                                If OldDataf IsNot Nothing Then
                                    AllRenameFieldCommand &= RenameDBTableFIeldPostgre(DataF)
                                End If
                            End If

                        End If
                    Next

                    'check fields to drop from table 
                    For Each cdf In ActiveTb.Fields
                        Dim inDesign As Boolean = UNT.Fields.Exists(Function(g) g.FieldName = cdf.FieldName)
                        Dim isRenamed As Boolean = Renamefieldlist.Exists(Function(g) g.OldFieldName = cdf.FieldName)
                        If inDesign = False And isRenamed = False Then
                            AllDropTableFieldCommand &= DropDBTableFIeldPostgre(cdf)
                        End If
                    Next


                Else ' table does not exists'

                    'check if table is a renamed one
                    If Renametablelist.Exists(Function(f) f.Value = UNT.Name) = False Then
                        'create the table as it is 
                        AllCreateTableCommand &= CreateDbTablePostgre(UNT)
                    End If


                End If
            Next

            'check for table to drop 
            For Each df In ActiveTables
                If df.Type.ToLower.Contains("table") Then
                    Dim designTable = UnSyncTbs.FirstOrDefault(Function(gds) gds.Name = df.Name)
                    Dim isRenamed As Boolean = Renametablelist.Exists(Function(g) g.Label = df.Name)
                    If designTable Is Nothing And isRenamed = False Then
                        'drop the table from database as it is removed from project too
                        AllDropTableCommand &= DropDBTablePostgre(df)
                    End If
                End If
            Next
            If Renametablelist.Count > 0 Then
                For Each irm In Renametablelist
                    If irm.Label <> "" And irm.Value <> "" Then
                        ' This is MySQL RENAME TABLE syntax. Only the backticks are removed before
                        ' it runs on PostgreSQL.
                        RenameAllDropTableCommand &= "RENAME TABLE `" + irm.Label + "` TO `" + irm.Value + "`;"
                    End If
                Next
            End If

        Else 'create all tables if databse is new 
            For Each nt In UnSyncTbs
                AllCreateTableCommand &= CreateDbTablePostgre(nt)
            Next

        End If
        If RenameAllDropTableCommand <> "" Then
            ExecuteNoneQuery(RenameAllDropTableCommand)
        End If
        'execute all drop table command
        If AllDropTableCommand <> "" Then
            ExecuteNoneQuery(AllDropTableCommand)
        End If
        'execute all create command
        If AllCreateTableCommand <> "" Then
            ExecuteNoneQuery(AllCreateTableCommand)
        End If
        If AllRenameFieldCommand <> "" Then
            ExecuteNoneQuery(AllRenameFieldCommand)
        End If
        'execute all drop command
        If AllDropTableFieldCommand <> "" Then
            ExecuteNoneQuery(AllDropTableFieldCommand)
        End If
        If AllAlterCommand <> "" Then
            ExecuteNoneQuery(AllAlterCommand)
        End If
    End Sub
    ''' <summary>
    ''' SQLite version. Changed tables are rebuilt through a rename, create, copy and drop sequence
    ''' instead of being altered in place.
    ''' </summary>
    Public Sub SqliteDBSYnc(UnSyncTbs As List(Of DBTable))
        Dim AllSqliteAlters As String = ""

        If ActiveTables.Count > 0 Then
            For Each UNT In UnSyncTbs
                Dim ActiveTb = ActiveTables.FirstOrDefault(Function(f) f.Name = UNT.Name)
                If ActiveTb IsNot Nothing Then 'means table exists 
                    'check all fields
                    Dim DatafieldsList = UNT.Fields.FindAll(Function(f) f.FieldName <> "")
                    'determine if we need to re-create table ( if we are going to alter any field) 
                    Dim AreRecreating As Boolean = False
                    ' SQLite's ALTER TABLE cannot change a column's type, nullability, default or
                    ' key. So any such difference, a renamed field or a dropped field marks the
                    ' table for a full rebuild instead of an alter.
                    For Each DataF In DatafieldsList
                        Dim ActF = ActiveTb.Fields.FirstOrDefault(Function(f) f.FieldName = DataF.FieldName)
                        If ActF IsNot Nothing Then
                            'field exists.... chexk difference 
                            If ActF.FieldType <> DataF.FieldType Or ActF.Size <> DataF.Size Or ActF.Null <> DataF.Null Or ActF.AutoIncrement <> DataF.AutoIncrement Or ActF.DefaultValue <> DataF.DefaultValue Then
                                'need to recreate
                                AreRecreating = True
                                ' Once a rebuild is needed, later fields need no check. The
                                ' rebuilt table takes every field from the design table anyway.
                                Exit For
                            Else
                                If ActF.KeyType <> DataF.KeyType Then
                                    AreRecreating = True
                                    Exit For
                                Else
                                    'nothing to do for this field 
                                End If

                            End If

                        Else
                            ' field doesnot exists 
                            'is this field is in renaming list
                            If Renamefieldlist.Contains(DataF) = False Then
                                'check is there any other field witht his name ( case where we change these fields attributes and move to another table)) then no need
                                If ActiveTb.Fields.Exists(Function(g) g.FieldName = DataF.FieldName) = False Then
                                    'not exists here , we have to create field 
                                    Dim fieldS = DataF.FieldType
                                    If DataF.Size <> "" Then fieldS &= " (" & DataF.Size & ")"
                                    ' A new SQLite column gets only its type and size. Null,
                                    ' default and key settings come only from a rebuild.
                                    AllAlterCommand &= "ALTER TABLE `" + ActiveTb.Name + "` ADD COLUMN  `" + DataF.FieldName + "` " + fieldS + ";"
                                End If

                            Else
                                'first find in which table its stored 
                                Dim OldDataf = ActiveTb.Fields.FirstOrDefault(Function(g) g.FieldName = DataF.OldFieldName) ' a renamed field is found under its old name
                                If OldDataf IsNot Nothing Then
                                    AreRecreating = True
                                    Exit For

                                End If
                            End If

                        End If
                    Next


                    'check fields to drop from table 
                    For Each cdf In ActiveTb.Fields
                        Dim inDesign As Boolean = UNT.Fields.Exists(Function(g) g.FieldName = cdf.FieldName)
                        Dim isRenamed As Boolean = Renamefieldlist.Exists(Function(g) g.OldFieldName = cdf.FieldName)
                        If inDesign = False And isRenamed = False Then
                            AreRecreating = True
                            Exit For
                        End If
                    Next

                    'firstly turn off foreign key check 
                    'then rename table to original with oldtablename
                    'then recreate table with all fields 
                    'then select all fields from old table and insert into val with same name
                    'then drop that temp created old table 
                    'turn on foreign key check
                    'craeate command 
                    Dim turnoff = "PRAGMA foreign_keys=off;"
                    ' Example: table "users" becomes "old_users", a new "users" is created from
                    ' the design, rows are copied across, then "old_users" is dropped.
                    Dim renametempo = "ALTER TABLE " + UNT.Name + " RENAME TO old_" + UNT.Name + ";"
                    Dim recreatecommand = CreateDbTableSqlite(UNT)
                    Dim insertallcommand = ""
                    Dim FieldstoCopy = ""
                    Dim FieldsToRead = ""
                    ' The data is copied into the fields of the new design, from each one's old
                    ' column: its old name when renamed; fields that are new or dropped are left out.
                    For Each dfm In DatafieldsList
                        Dim oldname = If(Renamefieldlist.Contains(dfm), dfm.OldFieldName, dfm.FieldName)
                        If ActiveTb.Fields.Exists(Function(g) g.FieldName = oldname) Then
                            FieldstoCopy &= dfm.FieldName & ", "
                            FieldsToRead &= oldname & ", "
                        End If
                    Next
                    ' Removes the trailing separator, e.g. "id, name, " becomes "id, name".
                    FieldstoCopy = FieldstoCopy.Trim().Trim(","c)
                    ' When the live table has no named columns, no rebuild is queued, even if one
                    ' was flagged.
                    If FieldstoCopy <> "" Then

                        insertallcommand = "INSERT INTO " + UNT.Name + "(" + FieldstoCopy + ") SELECT " + FieldsToRead.Trim().Trim(","c) + " FROM old_" + UNT.Name + ";"
                        Dim deleteDumy = "DROP TABLE IF EXISTS old_" + UNT.Name + ";"
                        Dim AllowForeignkey = "PRAGMA foreign_keys=on;"
                        'execute alteration if required, all in sequence
                        If AreRecreating = True Then
                            ' Foreign keys are off while the old table is renamed, rebuilt, copied
                            ' and dropped, and back on at the end. Otherwise dropping or renaming
                            ' a referenced table could be blocked.
                            AllSqliteAlters &= turnoff + renametempo + recreatecommand + insertallcommand + deleteDumy + AllowForeignkey
                        End If
                    End If

                Else ' table does not exists'

                    'check if table is a renamed one
                    If Renametablelist.Exists(Function(f) f.Label = UNT.Name) = False Then
                        'create the table as it is 
                        AllCreateTableCommand &= CreateDbTableSqlite(UNT)
                    Else
                        'dont create , just objserve all alter and other things , table will be anyway renamed in old database 
                    End If


                End If
            Next

            'check for table to drop 
            For Each df In ActiveTables
                If df.Type.ToLower.Contains("table") Then
                    Dim designTable = UnSyncTbs.FirstOrDefault(Function(gds) gds.Name = df.Name)
                    Dim isRenamed As Boolean = Renametablelist.Exists(Function(g) g.Label = df.Name)
                    If designTable Is Nothing And isRenamed = False Then
                        'drop the table from database as it is removed from project too
                        AllDropTableCommand &= DropDBTableSqlite(df)
                    End If
                End If
            Next
            If Renametablelist.Count > 0 Then
                For Each irm In Renametablelist
                    If irm.Label <> "" And irm.Value <> "" Then
                        ' SQLite renames one table per ALTER TABLE ... RENAME TO statement.
                        RenameAllDropTableCommand &= "ALTER TABLE `" + irm.Label + "` RENAME TO `" + irm.Value + "`;"
                    End If
                Next
            End If
        Else 'create all tables if databse is new 
            For Each nt In UnSyncTbs
                AllCreateTableCommand &= CreateDbTableSqlite(nt)
            Next

        End If
        If RenameAllDropTableCommand <> "" Then
            ExecuteNoneQuery(RenameAllDropTableCommand)
        End If

        If AllDropTableCommand <> "" Then
            ExecuteNoneQuery(AllDropTableCommand)
        End If

        If AllCreateTableCommand <> "" Then
            ExecuteNoneQuery(AllCreateTableCommand)
        End If
        ' Plain ADD COLUMN statements run before the rebuild batch. A column added here therefore
        ' already exists when the table is renamed to old_ and copied.
        If AllAlterCommand <> "" Then
            ExecuteNoneQuery(AllAlterCommand)
        End If
        If AllSqliteAlters <> "" Then
            ExecuteNoneQuery(AllSqliteAlters)
        End If

    End Sub
    ''' <summary>
    ''' Adapts one batch of statements to the selected database type and runs it as a single call.
    ''' </summary>
    Public Sub ExecuteNoneQuery(sql As String)
        Try
            ' MySQL batches are sent exactly as built.
            If SystemConfig.DatabaseType <> DBType.MYSQL Then
                If SystemConfig.DatabaseType = DBType.SQLITE Then
                    ' The whole SQLite batch runs in one transaction, so its statements are
                    ' committed together.
                    sql = "BEGIN TRANSACTION;" + sql + ";COMMIT;"
                ElseIf SystemConfig.DatabaseType = DBType.POSTGRES Then
                    ' Statements are built with MySQL backtick quoting. For PostgreSQL every
                    ' backtick is removed here, so names go through unquoted.
                    sql = sql.Replace("`", "")
                    ' Any type text written as CHARACTERVARYING is sent to PostgreSQL as VARCHAR.
                    sql = sql.Replace("CHARACTERVARYING", "VARCHAR")
                    ' PostgreSQL has no DATETIME type: its TIMESTAMP is the same date and time.
                    sql = sql.Replace(" DATETIME ", " TIMESTAMP ")
                End If
            End If
            GetSelectedDatabase().ExecuteNonReader(sql)
        Catch ex As Exception
            MsgBox("Error Executing Query :- '" + sql + "'" + vbCrLf + "Error message:" + ex.Message, MsgBoxStyle.Critical, "Sql Query Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a MySQL CREATE TABLE statement from the table's named fields, one definition per
    ''' field.
    ''' </summary>
    Public Function CreateDbTable(tb As DBTable) As String
        Dim Mainstr = ""
        ' A table with no named fields gives an empty string, so callers append nothing for it.
        If tb.Fields.FindAll(Function(g) g.FieldName <> "").Count > 0 Then
            Mainstr = "CREATE TABLE `" + tb.Name + "` ("
            For Each tf As TableField In tb.Fields.FindAll(Function(g) g.FieldName <> "")
                ' Field names in the column list are not backtick-quoted, unlike the table name.
                Mainstr &= tf.FieldName & " " + CreateDbTableField(tf) + ","
            Next
            ' Removes the comma left after the last column definition before the closing ");".
            Mainstr = Mainstr.Trim(","c)
            Mainstr &= ");"
        End If
        Return Mainstr
    End Function
End Class
