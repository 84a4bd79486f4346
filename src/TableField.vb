' Models one column of a database table and keeps its type, size, key, nullability, default and
' auto-increment settings consistent through its property setters. The constructor parses a raw
' data type string into FieldType and Size and maps a key code ("pri", "uni", "ind") to a key
' type. It can also record the owning DBTable's primary key. The setters call one another:
' FieldType adjusts Size, DefaultValue and AutoIncrement; AutoIncrement may set KeyType; a
' non-empty KeyType forces Null off, and PRIMARY strips that key type from the table's other
' fields. A qualifying rename adds the field to FormHome.Renamefieldlist, and Clone makes a deep
' copy through binary serialization.
Imports System
Imports System.Linq
Imports System.Text
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable> Public Class TableField
    Implements System.ICloneable
    Private _defaultvalue As String = ""
    ''' <summary>
    ''' _size starts as "255" and stays so when the data type has no digits. A "text" field
    ''' therefore stores "255", but the Size getter reports and clears it as "".
    ''' </summary>
    Private _field As String = "", _datatype As String = "", _fieldtb As DBTable, _fieldtype As String = "VARCHAR", _fieldinfo As String = "", _null As Boolean = False, _size As String = "255", _keytype As String = "", _isprimarykey As Boolean = False, _autoinc As Boolean = False, _OldFieldName As String = ""

    ''' <summary>
    ''' The whole object graph is serialized, so the clone's FieldTable is a deserialized copy
    ''' rather than the original table object.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim oMemoryStream As New MemoryStream()
        Dim oBinaryFormatter As New BinaryFormatter()
        oBinaryFormatter.Serialize(oMemoryStream, Me)
        ' Rewinding is needed because Serialize leaves the position at the end, where Deserialize
        ' would find no data.
        oMemoryStream.Seek(0, SeekOrigin.Begin)
        Clone = oBinaryFormatter.Deserialize(oMemoryStream)
    End Function

    Public Sub New(ByVal fieldname As String, ByVal datatype As String, ByVal fieldtb As DBTable, Optional ByVal defaultvalue As String = "", Optional ByVal FieldInfo As String = "", Optional ByVal key As String = "")
        ' The check only warns. The name is still kept after AppFunc.SanitizeStringVariable with
        ' "_", and the message reads fieldtb.Name.
        If System.Text.RegularExpressions.Regex.IsMatch(fieldname, "[^a-zA-Z0-9_]") Then
            MsgBox("The table field [" + fieldtb.Name + "." + fieldname + "] contains invalid character. Only alphanumeric and underscore characters are allowed." & vbNewLine & vbNewLine & "You should rename the table field as this might cause the application to fail when loading", MsgBoxStyle.Exclamation, "Unsupported Database Table Field Name")
        End If
        _field = AppFunc.SanitizeStringVariable(fieldname, "_")
        _datatype = datatype.ToLower
        If FormHome.SystemConfig.DatabaseType <> DBType.POSTGRES Then 'postgres does not support DEFAULT value for binary data types
            ' Assigned to the field directly, so the DefaultValue setter's numeric check does not
            ' apply to constructor input.
            _defaultvalue = defaultvalue
        End If
        _fieldinfo = FieldInfo
        _fieldtb = fieldtb
        ' Letters give the type and the first digit run gives the size. For example,
        ' "varchar(100)" gives VARCHAR with size "100", and "decimal(10,2)" gives DECIMAL with
        ' size "10,2".
        _fieldtype = Regex.Replace(_datatype, "[^a-zA-Z]", "").Trim.ToUpper
        ' The match also takes an optional ",scale" part. A type such as "float" with no digits
        ' keeps the initial "255".
        If Regex.IsMatch(_datatype, "\d+") = True Then
            _size = Regex.Match(_datatype, "\d+(,\d+)?").Value
        End If

        ' Only a "pri" key touches the table. The first such field becomes FieldTable.PrimaryKey,
        ' and later "pri" fields are still flagged primary but do not replace the table's name.
        If key = "" Then
            _isprimarykey = False
        ElseIf key.ToLower = "pri" Then
            If FieldTable.HasPrimaryKey <> True Then
                FieldTable.HasPrimaryKey = True
                FieldTable.PrimaryKey = fieldname
            End If
            _isprimarykey = True
            Me.Null = 0
        End If
        ' Key codes compare case-insensitively except "ind", which must be lowercase. Any other
        ' code leaves the key type empty. Assigning _keytype directly skips the KeyType setter, so
        ' other fields keep their PRIMARY key type and Null is not forced off here.
        If key.ToLower = "uni" Then
            _keytype = "UNIQUE"
        ElseIf key.ToLower = "pri" Then
            _keytype = "PRIMARY"
        ElseIf key = "ind" Then
            _keytype = "INDEX"
        End If
        If _fieldinfo.ToLower = "auto_increment" Then
            ' The setter keeps the flag only for types containing INT. A column with no key
            ' gets INDEX first, so the setter leaves its key type alone.
            If KeyType = "" Then
                KeyType = "INDEX"
            End If
            AutoIncrement = True
        End If

        ' Temporal types carry no size. For example, "datetime(6)" parses to DATETIME with size
        ' "6", which is cleared here.
        If FieldType.ToLower = "date" Or FieldType.ToLower = "time" Or FieldType.ToLower = "datetime" Or FieldType.ToLower = "timestamp" Then
            _size = ""
        End If

    End Sub

    <CategoryAttribute("02. Table"), BrowsableAttribute(False), [ReadOnly](True), Description("Default Value")>
    Public Property FieldTable() As DBTable
        Get
            Return _fieldtb
        End Get
        Set(ByVal value As DBTable)
            _fieldtb = value
        End Set
    End Property

    <CategoryAttribute("05. Control Properties"), Description("Default Value")>
    Public Property DefaultValue() As String
        Get
            Return _defaultvalue
        End Get
        Set(ByVal value As String)
            ' Numeric types accept only IsNumeric values or an empty string. Anything else
            ' clears the default and shows a warning.
            If Me.FieldType = "INT" Or Me.FieldType = "INTEGER" Or Me.FieldType = "DECIMAL" Then
                ' For example, "abc" on a DECIMAL field stores "" and warns, while "12.5" or "" is
                ' stored as given.
                If value <> "" And IsNumeric(value) = False Then
                    _defaultvalue = ""
                    MsgBox("Value Not a Numeric Value. Table Field Accept Only Numeric Values")
                Else
                    _defaultvalue = value
                End If
            Else
                _defaultvalue = value
            End If
        End Set
    End Property

    Public Property OldFieldName() As String
        Get
            Return _OldFieldName
        End Get
        Set(ByVal value As String)
            _OldFieldName = value
        End Set
    End Property

    <CategoryAttribute("00. Database"), Description("Field Name")>
    Public Property FieldName() As String
        Get
            Return _field
        End Get
        Set(ByVal value As String)
            If value <> "" Then
                ' A rename is queued only when the name really changes and the old name is
                ' non-empty. The table must also be in FormHome.ActiveTables, and
                ' FormManageDb.Acttable must hold a field with the old name. Each qualifying
                ' rename adds this instance again.
                Dim istbexit = FormHome.ActiveTables.Exists(Function(g) g.Name.ToLower = FieldTable.Name.ToLower) 'check for table if exist first before calling to fexist, so as to avoid type error during field edition in manage base
                Dim isfieldexist = FormManageDb.Acttable.Fields.Exists(Function(g) g.FieldName.ToLower = _field.ToLower) 'check for field if exist first before calling to fexist, so as to avoid type error during field edition in manage base

                If _field <> value And _field <> "" Then
                    If istbexit = True And isfieldexist = True Then
                        FormHome.Renamefieldlist.Add(Me)
                    End If
                End If
            End If
            ' Assigned last, so the checks above still compare against the old name.
            _field = value
        End Set
    End Property

    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public Property DataType() As String
        Get
            Return _datatype
        End Get
        Set(ByVal value As String)
            _datatype = value
        End Set
    End Property

    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public Property FieldType() As String
        Get
            Return _fieldtype
        End Get
        Set(ByVal value As String)
            ' The type is stored first so that the Size getter and setter below apply the new
            ' type's rules.
            _fieldtype = value
            If value = "VARCHAR" Then
                If Me.Size = "" Then
                    ' The integer 255 is converted to the string "255" on assignment.
                    Me.Size = 255
                End If
            ElseIf value = "DECIMAL" Then
                ' Worked cases: "" gives "10,2", "8" gives "8,2", "20" gives "10,2", an existing
                ' "10,2" is kept, and "abc" gives "10,2" with a warning.
                If Me.Size = "" Then
                    Me.Size = "10,2"
                ElseIf Regex.IsMatch(Me.Size, "^\d+,\d+$") Then
                    ' Precision and scale are already given, as read from the database.
                ElseIf Me.Size.Contains(",") = False And IsNumeric(Me.Size) = True Then
                    If CInt(Me.Size) > 12 Then
                        Me.Size = "10,2"
                    Else
                        Me.Size = Me.Size + ",2"
                    End If

                Else
                    Me.Size = "10,2"

                    MsgBox("Value Must Be inform of  '10,2'")
                End If

            ElseIf value = "INT" Or value = "INTEGER" Then
                ' "", "10,2" and "20" all become "11", while "5" is kept.
                If Not Regex.IsMatch(_size, "^\d+$") OrElse Val(_size) > 11 Then
                    Me.Size = "11"
                End If
            ElseIf value = "TEXT" Then
                Me.Size = ""
            ElseIf value = "TIMESTAMP" Then
                If Me.DefaultValue = "" Then
                    ' DefaultValue is non-numeric for TIMESTAMP, so its setter stores this text
                    ' unchanged.
                    Me.DefaultValue = "CURRENT_TIMESTAMP"

                End If
            End If


            ' Date, time and datetime clear both size and default. Timestamp clears only the size,
            ' so the CURRENT_TIMESTAMP default set above survives.
            If value.ToLower = "date" Or value.ToLower = "time" Or value.ToLower = "datetime" Then
                _size = ""

                Me.DefaultValue = ""

            End If

            If value.ToLower = "timestamp" Then
                _size = ""
            End If

            ' The comparison is exact, so INTEGER or BIGINT also turn auto-increment off, even
            ' though the AutoIncrement setter accepts any type containing INT.
            If value <> "INT" Then
                Me.AutoIncrement = False
            End If

        End Set
    End Property

    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public Property ExtraFieldInfo() As String
        Get
            Return _fieldinfo
        End Get
        Set(ByVal value As String)
            _fieldinfo = value
        End Set
    End Property

    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public Property PrimaryKey() As Boolean
        Get
            Return _isprimarykey
        End Get
        Set(ByVal value As Boolean)
            ' Only nullability is forced. Neither KeyType nor FieldTable.PrimaryKey changes here.
            If value = True Then
                Me.Null = 0
            End If
            _isprimarykey = value
        End Set
    End Property

    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public Property AutoIncrement() As Boolean
        Get
            Return _autoinc
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                ' INT, BIGINT or TINYINT pass this check, while VARCHAR or DECIMAL store false.
                If Me.FieldType.ToUpper.Contains("INT") = False Then
                    _autoinc = False
                Else
                    _autoinc = value

                End If
                ' Enabling auto-increment on a column with no key sets PRIMARY through KeyType.
                ' That clears the key of the table's other PRIMARY-typed fields, even when the
                ' flag itself was refused.
                If Me.KeyType = "" Then
                    Me.KeyType = "PRIMARY"
                End If
            Else
                _autoinc = False
            End If
        End Set
    End Property

    Public Property Null() As Boolean
        Get
            Return _null
        End Get
        Set(ByVal value As Boolean)
            ' True is stored as false when the column has a key type or auto-increment. False is
            ' always accepted.
            If value = True Then
                If (KeyType = "INDEX") Or (KeyType = "UNIQUE") Or (KeyType = "PRIMARY") Then
                    _null = False
                ElseIf AutoIncrement = True Then
                    _null = False
                Else
                    _null = value
                End If
            Else
                _null = value
            End If
        End Set
    End Property

    Public Property Size() As String
        Get
            ' The getter may rewrite _size. For INT-containing types a numeric size above 11 is
            ' clamped to "11", and date, time, timestamp or text types lose any leftover size.
            If Me.FieldType.ToUpper.Contains("INT") = True Then
                If IsNumeric(_size) = True Then
                    If Integer.Parse(_size) > 11 Then
                        _size = "11"
                    End If
                End If
            Else
                If _size <> "" And (Me.FieldType.ToLower = "date" Or Me.FieldType.ToLower = "time" Or Me.FieldType.ToLower = "datetime" Or Me.FieldType.ToLower = "timestamp" Or Me.FieldType.ToLower.Contains("text")) Then
                    _size = ""
                End If

            End If
            Return _size

        End Get
        Set(ByVal value As String)
            ' For INT-containing types a non-numeric value is ignored and the old size kept. "20"
            ' stores "11", and "8" stores "8".
            If Me.FieldType.ToUpper.Contains("INT") = True Then
                If IsNumeric(value) = True Then
                    If Integer.Parse(value) > 11 Then
                        _size = "11"
                    Else
                        _size = value
                    End If
                End If
            Else
                If value <> "" And (Me.FieldType.ToLower = "date" Or Me.FieldType.ToLower = "time" Or Me.FieldType.ToLower = "datetime" Or Me.FieldType.ToLower = "timestamp" Or Me.FieldType.ToLower.Contains("text")) Then
                    _size = ""
                Else
                    _size = value
                End If

            End If


        End Set
    End Property

    Public Property KeyType() As String
        Get
            Return _keytype
        End Get
        Set(ByVal value As String)
            If value <> "" Then
                ' Nullability is cleared directly, bypassing the Null setter. Clearing the key
                ' with "" leaves Null as it was.
                _null = 0
                If value = "PRIMARY" Then
                    ' Every other field in FieldTable.Fields whose key type is PRIMARY loses its key
                    ' before this one takes it. Clearing the key later does not restore theirs.
                    For Each g As TableField In FieldTable.Fields
                        If g IsNot Me AndAlso g.KeyType.ToUpper() = "PRIMARY" Then
                            g.KeyType = ""
                        End If
                    Next
                End If
                _keytype = value

            Else
                _keytype = value

            End If
        End Set
    End Property

End Class
