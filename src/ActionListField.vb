Imports System.ComponentModel
''' <summary>
''' One field of a generated list page: its alias, aggregate, grouping, ordering and search options.
''' </summary>
<Serializable> Public Class ActionListField
    ''' <summary>
    ''' Built in the constructor with a reference back to this field. ListTagProperty can later
    ''' replace it.
    ''' </summary>
    Private _listtagprop As FieldDisplayListTagProp
    ''' <summary>
    ''' Fields are searchable by default with the %LIKE% operator.
    ''' </summary>
    Private _issearchable As Boolean = True
    Private _searchoperator As String = "%LIKE%"
    ''' <summary>
    ''' PrimaryKey and FieldCompleteName read this table on every call, so it must be set before
    ''' either is read; if it is Nothing, both throw a NullReferenceException.
    ''' </summary>
    Private _fieldtb As DBTable

    Private m_output As Boolean = True
    ''' <summary>
    ''' m_groupby is initialised from the integer 0, which Visual Basic converts to False. Every
    ''' string here except m_orderpos starts as an empty string.
    ''' </summary>
    Private _fieldname As String = "", m_fieldalias As String = "", m_aggre As String = "", m_groupby As Boolean = 0,
        m_orderby As String = "", _jointablename As String = "", m_orderpos As String
    Private _iscustom As Boolean = False

    ''' <summary>
    ''' Stored exactly as given; this class never derives it from the name, table or aggregate.
    ''' </summary>
    Private _fieldexpression As String = ""
    Private _AcPage As ActionPage
    ''' <summary>
    ''' Only the name and table are required. The optional iscustom and jointablename default to
    ''' False and "", the same values the fields start with.
    ''' </summary>
    Public Sub New(ByVal fieldname As String, ByVal fieldtb As DBTable, ByVal apage As ActionPage, Optional ByVal iscustom As Boolean = False, Optional ByVal jointablename As String = "")

        ' Each new instance becomes the form's active list field.
        FormHome.ActActionListField = Me
        _fieldname = fieldname
        _fieldtb = fieldtb
        ' Assigned through the AcPage property, whose setter only stores the value.
        Me.AcPage = apage
        ' The tag properties receive this object before IsCustom and ParentJoinTableName are
        ' assigned.
        _listtagprop = New FieldDisplayListTagProp(Me)
        ' If FieldDisplayListTagProp reads IsCustom or ParentJoinTableName while it is being
        ' built, it gets False and "" rather than the arguments passed here.
        _iscustom = iscustom
        _jointablename = jointablename
    End Sub

    ''' <summary>
    ''' Browsable(False) hides this from a PropertyGrid, as it does for IsCustom, FieldTable and
    ''' ListTagProperty.
    ''' </summary>
    <Browsable(False)>
    Public Property AcPage As ActionPage
        Get
            Return _AcPage
        End Get
        Set(value As ActionPage)
            _AcPage = value
        End Set
    End Property

    <Browsable(False)>
    Public Property IsCustom As Boolean
        Get
            Return _iscustom
        End Get
        Set(value As Boolean)
            _iscustom = value
        End Set
    End Property

    Public Property ParentJoinTableName As String
        Get
            Return _jointablename
        End Get
        Set(value As String)
            _jointablename = value
        End Set
    End Property


    Public Property Output As Boolean
        Get
            Return m_output
        End Get
        Set(value As Boolean)
            m_output = value
        End Set
    End Property

    ''' <summary>
    ''' Computed on each read, so it follows later changes to FieldName or FieldTable. For example,
    ''' a field named "id" in a table whose PrimaryKey is "ID" gives False.
    ''' </summary>
    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public ReadOnly Property PrimaryKey As Boolean
        Get
            ' True only when the name equals the table's single PrimaryKey name exactly, case
            ' included.
            If FieldTable.PrimaryKey = _fieldname Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property

    ''' <summary>
    ''' The ReadOnly attribute only makes a PropertyGrid show the value as read-only; code can still
    ''' assign it through the setter.
    ''' </summary>
    <[ReadOnly](True)>
    Public Property FieldName As String
        Get
            Return _fieldname
        End Get
        Set(value As String)
            _fieldname = value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilt on each read from the table's Name, not from ParentJoinTableName or FieldAlias.
    ''' </summary>
    Public ReadOnly Property FieldCompleteName As String
        Get
            ' For example, table "users" and field "email" give "users.email".
            Return FieldTable.Name & "." & FieldName
        End Get

    End Property

    Public Property FieldAlias As String
        Get
            Return m_fieldalias
        End Get
        Set(value As String)
            m_fieldalias = value
        End Set
    End Property

    Public Property FieldExpression As String
        Get
            Return _fieldexpression
        End Get
        Set(value As String)
            _fieldexpression = value
        End Set
    End Property

    ''' <summary>
    ''' The alias is built from FieldName when the aggregate is set, so renaming the field later
    ''' keeps the old alias. Assigning FieldAlias afterwards replaces the generated one.
    ''' </summary>
    Public Property Aggregate As String
        Get
            Return m_aggre
        End Get
        Set(value As String)
            ' Nothing is stored as "", so the Trim below never meets a null. The getter returns
            ' the untrimmed text, such as " SUM ".
            m_aggre = If(value, "")
            ' Setting an aggregate overwrites any alias. For example, " SUM " gives "sum_of_"
            ' followed by the compared field name. An empty aggregate clears the alias.
            If m_aggre.Trim = "" Then
                FieldAlias = ""
            Else
                FieldAlias = m_aggre.Trim.ToLower & "_of_" & FormQueryCreator.CompareField(FieldName)
            End If
        End Set
    End Property

    ''' <summary>
    ''' GroupBy, OrderBy and OrderPosition are stored without checks, and this class does not tie
    ''' them to Aggregate.
    ''' </summary>
    Public Property GroupBy As Boolean
        Get
            Return m_groupby
        End Get
        Set(value As Boolean)
            m_groupby = value
        End Set
    End Property

    Public Property OrderBy As String
        Get
            Return m_orderby
        End Get
        Set(value As String)
            m_orderby = value
        End Set
    End Property

    Public Property OrderPosition As String
        Get
            ' Starts as Nothing, not "", until it is set.
            Return m_orderpos
        End Get
        Set(value As String)
            m_orderpos = value
        End Set
    End Property

    <CategoryAttribute("06. Search"), Description("Default Value")>
    Public Property Searchable() As Boolean
        Get
            Return _issearchable
        End Get
        Set(ByVal value As Boolean)
            _issearchable = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as "%LIKE%" and is free text. Setting Searchable to False leaves this operator
    ''' unchanged.
    ''' </summary>
    <CategoryAttribute("06. Search"), Description("Default Value")>
    Public Property SearchOperator() As String
        Get
            Return _searchoperator
        End Get
        Set(ByVal value As String)
            _searchoperator = value
        End Set
    End Property


    <CategoryAttribute("02. Table"), BrowsableAttribute(False), [ReadOnly](True), Description("Default Value")>
    Public Property FieldTable() As DBTable
        Get
            Return _fieldtb
        End Get
        Set(ByVal value As DBTable)
            _fieldtb = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the given object as it is. The instance built in the constructor is the
    ''' one created with a reference to this field.
    ''' </summary>
    <CategoryAttribute("00. Database"), BrowsableAttribute(False), [ReadOnly](True), Description("Field Name")>
    Public Property ListTagProperty() As FieldDisplayListTagProp
        Get
            Return _listtagprop
        End Get
        Set(ByVal value As FieldDisplayListTagProp)
            _listtagprop = value
        End Set
    End Property

End Class
