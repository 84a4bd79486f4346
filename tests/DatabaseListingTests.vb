''' <summary>The rules the project jobs rest on: each database backend lists tables and views, and each table's fields with key, auto-increment and null.</summary>
<Collection("Program")>
Public Class DatabaseListingTests

    ''' <summary>
    ''' Builds the same shop schema on the chosen engine, then adds a view big_orders and a
    ''' password_reset_key column on customers for the checks below. Any engine string other than
    ''' mysql or postgres falls through to SQLite. There the two schema changes run through the
    ''' returned object itself, which is closed before it is handed back, so the caller must call
    ''' Connect again.
    ''' </summary>
    Private Shared Function Backend(engine As String) As iDB
        Dim cfg As New SystemConfigurationSettings With {.DatabaseServer = "127.0.0.1", .DatabaseUserName = "appuser", .DatabaseUserPassword = "apppass"}
        Select Case engine
            Case "mysql"
                CreateMySqlShop("shop_list")
                RunMySql("shop_list", "CREATE VIEW big_orders AS SELECT id, amount FROM orders WHERE amount > 100", "ALTER TABLE customers ADD password_reset_key VARCHAR(50)")
                cfg.DatabaseType = DBType.MYSQL : cfg.DatabasePort = "3306" : cfg.DatabaseName = "shop_list"
                Return New MySqlDB(cfg.ConnectionString)
            Case "postgres"
                CreatePgShop("shop_list")
                RunPg("shop_list", "CREATE VIEW big_orders AS SELECT id, amount FROM orders WHERE amount > 100", "ALTER TABLE customers ADD password_reset_key VARCHAR(50)")
                cfg.DatabaseType = DBType.POSTGRES : cfg.DatabasePort = "5432" : cfg.DatabaseName = "shop_list"
                Return New PostgreDB(cfg.ConnectionString)
            Case Else
                Dim folder = NewFolder("list-lite")
                cfg.DatabaseType = DBType.SQLITE
                cfg.SystemLocation = folder
                cfg.DatabaseFile = CreateSqliteShop(folder)
                Dim db As New SqliteDB(cfg.ConnectionString)
                db.Connect()
                db.ExecuteNonReader("CREATE VIEW big_orders AS SELECT id, amount FROM orders WHERE amount > 100")
                db.ExecuteNonReader("ALTER TABLE customers ADD password_reset_key VARCHAR(50)")
                db.Close()
                Return db
        End Select
    End Function

    <Theory>
    <InlineData("mysql")>
    <InlineData("postgres")>
    <InlineData("sqlite")>
    Public Sub ListsTablesViewsAndFields(engine As String)
        StartHome()
        Dim db = Backend(engine)
        db.Connect()
        Dim tables As New Dictionary(Of String, String)
        Using r As IDataReader = db.ShowDataBaseTables()
            While r.Read()
                ' Column 0 holds the object's name and column 1 its kind; lower-casing lets one
                ' "view" comparison serve all three engines.
                tables(r.GetString(0)) = r.GetString(1).ToLower
            End While
        End Using
        ' Sorting the names makes the check independent of the order in which each engine lists
        ' its objects.
        Assert.Equal({"big_orders", "customers", "orders"}, tables.Keys.OrderBy(Function(k) k).ToArray())
        Assert.Equal("view", tables("big_orders"))
        Assert.NotEqual("view", tables("orders"))
        db.Close()
        ' Each listing call below is made on a freshly opened connection.
        db.Connect()

        ' Fields are expected in column order: id (primary key, auto-increment), customer_id (not
        ' null), amount (nullable), status.
        Dim orders = db.ExplainTablesFields(New DBTable("orders"))
        Assert.Equal({"id", "customer_id", "amount", "status"}, orders.Select(Function(f) f.FieldName).ToArray())
        Assert.True(orders(0).PrimaryKey)
        Assert.True(orders(0).AutoIncrement)
        Assert.False(orders(1).Null)
        Assert.True(orders(2).Null)
        Assert.False(orders(1).PrimaryKey)

        ' Columns the program adds to a login table itself are not listed as fields.
        db.Close()
        db.Connect()
        Dim customers = db.ExplainTablesFields(New DBTable("customers"))
        ' password_reset_key was added to customers by Backend, so this is its only source; the
        ' listing must leave it out.
        Assert.DoesNotContain("password_reset_key", customers.Select(Function(f) f.FieldName))
        db.Close()
    End Sub

End Class
