Imports MySql.Data.MySqlClient
Imports Npgsql

''' <summary>The test databases: a shop of two tables, customers and orders, on each engine that runs here.</summary>
Public Module TestDatabases

    Public Const MySqlServer As String = "Server=127.0.0.1;Port=3306;Uid=appuser;Pwd=apppass;SslMode=None"
    Public Const PgServer As String = "Host=127.0.0.1;Port=5432;Username=appuser;Password=apppass"
    ''' <summary>The mail folder (Maildir) of the SMTP server on 127.0.0.1:2525 that tests/run.sh starts.</summary>
    Public Const MailBox As String = "/tmp/evvanex-tests/mail"

    ''' <summary>
    ''' An empty database name connects with no default database, which DROP and CREATE DATABASE
    ''' need. Statements run in order on one connection; the first that fails throws and the rest
    ''' are skipped.
    ''' </summary>
    Public Sub RunMySql(database As String, ParamArray sql() As String)
        Using cn As New MySqlConnection(MySqlServer & If(database = "", "", ";Database=" & database))
            cn.Open()
            For Each s In sql
                Using cmd As New MySqlCommand(s, cn) : cmd.ExecuteNonQuery() : End Using
            Next
        End Using
    End Sub

    Public Sub RunPg(database As String, ParamArray sql() As String)
        ' PostgreSQL connections always name a database, so an empty name uses the postgres
        ' database, from which other databases can be dropped and created.
        Using cn As New NpgsqlConnection(PgServer & ";Database=" & If(database = "", "postgres", database))
            cn.Open()
            For Each s In sql
                Using cmd As New NpgsqlCommand(s, cn) : cmd.ExecuteNonQuery() : End Using
            Next
        End Using
    End Sub

    Public Sub CreateMySqlShop(name As String)
        ' Drop then create gives a fresh empty shop on each call; the name goes into the SQL
        ' unquoted, so it must be a plain identifier.
        RunMySql("", "DROP DATABASE IF EXISTS " & name, "CREATE DATABASE " & name)
        RunMySql(name, "CREATE TABLE customers(id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(100) NOT NULL, email VARCHAR(150), created_at DATETIME)",
                 "CREATE TABLE orders(id INT AUTO_INCREMENT PRIMARY KEY, customer_id INT NOT NULL, amount DECIMAL(10,2), status VARCHAR(20))")
    End Sub

    Public Sub CreatePgShop(name As String)
        ' Pooled connections to the database would keep sessions open, and PostgreSQL refuses to
        ' drop a database others are connected to.
        NpgsqlConnection.ClearAllPools()
        RunPg("", "DROP DATABASE IF EXISTS " & name, "CREATE DATABASE " & name)
        RunPg(name, "CREATE TABLE customers(id SERIAL PRIMARY KEY, name VARCHAR(100) NOT NULL, email VARCHAR(150), created_at TIMESTAMP)",
              "CREATE TABLE orders(id SERIAL PRIMARY KEY, customer_id INT NOT NULL, amount DECIMAL(10,2), status VARCHAR(20))")
    End Sub

    Public Sub RunSqlite(file As String, ParamArray sql() As String)
        ' SQLite creates a missing file but not its folder.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        Using cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & file)
            cn.Open()
            For Each s In sql
                Using cmd As New System.Data.SQLite.SQLiteCommand(s, cn) : cmd.ExecuteNonQuery() : End Using
            Next
        End Using
    End Sub

    Public Function CreateSqliteOther() As String
        Dim file = IO.Path.Combine(NewFolder("other-db"), "other.sqlite")
        ' A separate single-table database, apart from the shop.
        RunSqlite(file, "CREATE TABLE items(id INTEGER PRIMARY KEY, label TEXT)")
        Return file
    End Function

    Public Function CreateSqliteShop(folder As String) As String
        Dim file = IO.Path.Combine(folder, "shop.sqlite")
        RunSqlite(file, "CREATE TABLE customers(id INTEGER PRIMARY KEY AUTOINCREMENT, name VARCHAR(100) NOT NULL, email VARCHAR(150), created_at DATETIME)",
                  "CREATE TABLE orders(id INTEGER PRIMARY KEY AUTOINCREMENT, customer_id INT NOT NULL, amount DECIMAL(10,2), status VARCHAR(20))")
        Return file
    End Function


    ''' <summary>The one value a query gives on an engine's database (or SQLite file).</summary>
    Public Function CountRows(engine As String, database As String, sqliteFile As String, sql As String) As Integer
        ' Any engine other than mysql or postgres reads the SQLite file and ignores the database
        ' name; the two servers ignore the file. CInt converts the count whatever numeric type the
        ' driver returns, and throws if the query gives no value (DBNull).
        Select Case engine
            Case "mysql"
                Using cn As New MySqlConnection(MySqlServer & ";Database=" & database)
                    cn.Open()
                    Return CInt(New MySqlCommand(sql, cn).ExecuteScalar())
                End Using
            Case "postgres"
                Using cn As New NpgsqlConnection(PgServer & ";Database=" & database)
                    cn.Open()
                    Return CInt(New NpgsqlCommand(sql, cn).ExecuteScalar())
                End Using
            Case Else
                Using cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & sqliteFile)
                    cn.Open()
                    Return CInt(New System.Data.SQLite.SQLiteCommand(sql, cn).ExecuteScalar())
                End Using
        End Select
    End Function
End Module
