' Holds the model behind the visual query builder: a QueryBuilder collects the chosen QueryTables,
' the output column expressions and the WHERE rows, and each QueryTable lists its QueryFields.
' QueryFieldExpression carries a column's alias, aggregate, grouping and sort position.
' TableJoinGraph ties a row in one table window to a row in another through a shared colour and a
' drawn line. Several setters call back into FormQueryCreator (SetStatement,
' UpdateSelectedFields), so edits refresh that form, while constructors write backing fields
' directly and trigger no refresh.
Imports System.ComponentModel
<Serializable>
Public Class TableJoinGraph
    Dim mFromTable As FormQueryTable
    Dim mJoinTable As FormQueryTable
    Dim mFromIndex As Integer
    Dim mJoinIndex As Integer
    Dim mgraphimg As Microsoft.VisualBasic.PowerPacks.LineShape

    Property GraphImg As Microsoft.VisualBasic.PowerPacks.LineShape
        Get
            Return mgraphimg
        End Get
        Set(value As Microsoft.VisualBasic.PowerPacks.LineShape)
            mgraphimg = value
        End Set
    End Property

    Property FromTable As FormQueryTable
        Get
            Return mFromTable
        End Get
        Set(value As FormQueryTable)
            mFromTable = value
        End Set
    End Property
    Property JoinTable As FormQueryTable
        Get
            Return mJoinTable
        End Get
        Set(value As FormQueryTable)
            mJoinTable = value
        End Set
    End Property

    Property FromIndex As Integer
        Get
            Return mFromIndex
        End Get
        Set(value As Integer)
            mFromIndex = value
        End Set
    End Property
    Property JoinIndex As Integer
        Get
            Return mJoinIndex
        End Get
        Set(value As Integer)
            mJoinIndex = value
        End Set
    End Property

    Public Property FromField As QueryField
    Public Property JoinField As QueryField

    Public Property MainTable As QueryTable
    Public Property LeftTable As QueryTable

    ''' <summary>
    ''' Stores both windows, their row indices and the line first. It then paints both rows and the
    ''' line with one random colour so the pair reads as a join, and deselects the rows. If a
    ''' styling step throws, for example on a row index past a grid's end, the rest of the styling
    ''' is skipped but the stored values remain.
    ''' </summary>
    Public Sub New(oFromtable As FormQueryTable, ojointable As FormQueryTable, oFromindex As Integer, ojoinindex As Integer, ographimg As Microsoft.VisualBasic.PowerPacks.LineShape)
        Try
            mFromIndex = oFromindex
            mFromTable = oFromtable
            mJoinIndex = ojoinindex
            mJoinTable = ojointable
            mgraphimg = ographimg
            Dim r = AppFunc.RandomColor(50)
            oFromtable.DataGridViewDragDrop2.Rows(oFromindex).DefaultCellStyle.BackColor = r
            oFromtable.DataGridViewDragDrop2.Rows(oFromindex).Selected = False
            ojointable.DataGridViewDragDrop2.Rows(ojoinindex).Selected = False
            ojointable.DataGridViewDragDrop2.Rows(ojoinindex).DefaultCellStyle.BackColor = r
            mgraphimg.BorderColor = r
        Catch ex As Exception

        End Try
    End Sub
End Class

<Serializable>
Public Class QueryBuilder
    Public Property Tables As List(Of QueryTable)
    ''' <summary>
    ''' A BindingList raises list-change notifications, so a grid bound to Fields sees rows added or
    ''' removed, such as those FormQueryTable drops when its window closes.
    ''' </summary>
    Public Property Fields As BindingList(Of QueryFieldExpression)
    Public Property WhereStatements As List(Of WhereCondition)

    Public Sub New()
        Tables = New List(Of QueryTable)
        Fields = New BindingList(Of QueryFieldExpression)
        WhereStatements = New List(Of WhereCondition)
        ' 0 To 8 adds nine blank rows, each joined with AND, compared with = and holding an empty
        ' field and value, so a new builder starts with nine WHERE slots.
        For i As Integer = 0 To 8
            WhereStatements.Add(New WhereCondition("AND", "", "=", ""))
        Next
    End Sub

End Class
<Serializable>
Public Class SelectedField
    Property FieldName As String

    Public Sub New(n As String)
        FieldName = n
    End Sub
End Class
<Serializable>
Public Class QueryFieldExpression
    Dim m_aggre As String = ""

    ''' <summary>
    ''' Takes this field out of the sort order: the fields sorted after it move up one place.
    ''' </summary>
    Public Sub ClearOrderPosition(fields As IEnumerable(Of QueryFieldExpression))
        Dim removedPos As Integer
        If Integer.TryParse(OrderPosition, removedPos) Then
            For Each fld As QueryFieldExpression In fields
                Dim p As Integer
                ' Example: fields at positions 1, 2 and 3; clearing the one at 2 turns 3 into 2
                ' and leaves 1 alone. Positions that don't parse as integers, empty ones included,
                ' are skipped. If this field's own position isn't numeric, nothing else moves, but
                ' it is still cleared below.
                If fld IsNot Me AndAlso Integer.TryParse(fld.OrderPosition, p) AndAlso p > removedPos Then fld.OrderPosition = CStr(p - 1)
            Next
        End If
        OrderPosition = ""
    End Sub
    Public Property Output As Boolean = True

    Public Property FieldName As String = ""
    Dim field_alias As String = ""
    Public Property FieldAlias As String
        Get
            ' The alias is sanitized on both write and read, with underscore as the replacement
            ' argument.
            Return SanitizeStringVariable(field_alias, "_")
        End Get
        Set(value As String)
            field_alias = SanitizeStringVariable(value, "_")
        End Set
    End Property
    Public Property Aggregate As String
        Get
            Return m_aggre
        End Get
        Set(value As String)
            ' When both an aggregate and a field name are present, the alias is generated: " Sum "
            ' on a field gives "sum_of_" plus CompareField of the field name, then sanitized.
            ' FieldName must therefore be set first. Otherwise the alias is cleared only while it
            ' still holds the previous aggregate's lowercased name followed by _of_, so an alias
            ' typed by hand survives. m_aggre is overwritten after this test, so the old value is
            ' the one checked.
            If value <> "" And FieldName <> "" Then
                FieldAlias = value.Trim.ToLower & "_of_" & FormQueryCreator.CompareField(FieldName)
            ElseIf FieldAlias.Contains(LCase(Trim(m_aggre)) & "_of_") Then
                FieldAlias = ""
            End If
            m_aggre = value
        End Set
    End Property
    Public Property GroupBy As Boolean = False
    Public Property OrderBy As String = ""
    ''' <summary>
    ''' Kept as text; ClearOrderPosition treats only integer-parsable values as positions.
    ''' </summary>
    Public Property OrderPosition As String = ""

    Public Sub New(n As String)
        Me.FieldName = n
    End Sub
End Class
<Serializable>
Public Class WhereCondition
    Public Property Operand As String
    Public Property Field As String
    Public Property Comparator As String
    Public Property Value As String

    Public Sub New(op As String, field As String, comp As String, val As String)
        Me.Operand = op
        Me.Field = field
        Me.Comparator = comp
        Me.Value = val
    End Sub
End Class
<Serializable>
Public Class OrderByStatement
    Public Property Field As String
    Public Property Sort As String

    ''' <summary>
    ''' Sort defaults to ASC when only a field is given.
    ''' </summary>
    Public Sub New(field As String, Optional sort As String = "ASC")
        Me.Sort = sort
        Me.Field = field
    End Sub
End Class
<Serializable>
Public Class GroupByStatement
    Public Property Field As String

    Public Sub New(field As String)
        Me.Field = field
    End Sub
End Class
<Serializable>
Public Class QueryTable
    <DisplayName("Alias")>
    Public Property Fields As List(Of QueryField)
        Get
            Return _fields
        End Get
        Set(value As List(Of QueryField))
            _fields = value
        End Set
    End Property
    <[ReadOnly](True)>
    <DisplayName("Alias")>
    Property TableName As String
        Get
            Return _tablename
        End Get
        Set(value As String)
            _tablename = value
        End Set
    End Property
    <DisplayName("Alias")>
    Property TableAlias As String
        Get
            Return _tablealias
        End Get
        Set(value As String)
            ' The alias is stored before SetStatement so that call sees it; the constructor writes
            ' _tablealias directly, so building a QueryTable triggers no refresh.
            _tablealias = value
            FormQueryCreator.SetStatement()
        End Set
    End Property

    Dim _tablename As String
    Dim _tablealias As String

    Dim _fields As List(Of QueryField)

    Public Sub New(tn As String, ta As String, fields As List(Of QueryField))
        Me._tablename = tn
        Me._tablealias = ta
        Me._fields = fields
    End Sub

    Dim _righttable As String
    Dim _jointype As String
    Dim _jointableAlias As String

End Class
<Serializable>
Public Class QueryField
    <[Browsable](False)>
    Public Property FieldAlias As String
        Get
            Return _fieldalias
        End Get
        Set(value As String)
            _fieldalias = value
        End Set
    End Property
    <[ReadOnly](True)>
    Public Property FieldName As String
        Get
            Return _fieldname
        End Get
        Set(value As String)
            _fieldname = value
        End Set
    End Property
    Dim _fieldname As String
    Dim _fieldalias As String
    Public Property Selected As Boolean
        Get
            Return _selected
        End Get
        Set(value As Boolean)
            ' Each change stores the flag and then calls UpdateSelectedFields; the constructor
            ' writes _selected directly, so creating fields triggers no update.
            _selected = value
            FormQueryCreator.UpdateSelectedFields()
        End Set
    End Property
    Dim _selected As Boolean = True
    Dim _iscustom As Boolean = False

    <[Browsable](False)>
    Property FieldTable As String
        Get
            Return _tablename
        End Get
        Set(value As String)
            _tablename = value
        End Set
    End Property
    Dim _tablename As String = ""

    Public Sub New(fieldname As String, fieldalias As String, fieldtable As String, selected As Boolean)
        Me._fieldname = fieldname
        Me._fieldalias = fieldalias
        Me._selected = selected
        Me._tablename = fieldtable
    End Sub

End Class
