' Holds one field chosen for an action page's view: its name, source table, owning page, an
' optional join table name and display settings. The constructor records the new instance in
' FormHome.ActActionViewField and derives the display label from the field name with
' AppFunc.MakeTextReadable. It then builds a FieldDisplayViewTagProp bound to this instance. Most
' members are plain accessors. PrimaryKey is computed from the table, not stored.
Imports System.ComponentModel
<Serializable> Public Class ActionViewField
    Private _displaylabel As String = "", _viewtagprop As FieldDisplayViewTagProp
    Private _fieldtb As DBTable

    Private m_output As Boolean = True
    Private _fieldname As String = "", m_fieldalias As String = "", m_aggre As String = "", m_groupby As Boolean = 0,
        m_orderby As String = "", m_orderpos As String
    Private _iscustom As Boolean = False

    Private _fieldexpression As String = ""
    Private _AcPage As ActionPage
    ''' <summary>
    ''' Name, table and page are assigned before the FieldDisplayViewTagProp is created, so that
    ''' object receives an instance whose name, table and page are already filled in. IsCustom and
    ''' the join table name are assigned after it.
    ''' </summary>
    Public Sub New(ByVal fieldname As String, ByVal fieldtb As DBTable, ByVal apage As ActionPage, Optional ByVal iscustom As Boolean = False, Optional ByVal jointablename As String = "")

        ' Each construction overwrites this shared reference, so it points at the most recently
        ' created instance.
        FormHome.ActActionViewField = Me
        _fieldname = fieldname
        _fieldtb = fieldtb
        Me.AcPage = apage
        _displaylabel = AppFunc.MakeTextReadable(_fieldname)
        _viewtagprop = New FieldDisplayViewTagProp(Me)
        _iscustom = iscustom
        Me.ParentJoinTableName = jointablename
    End Sub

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

    ''' <summary>
    ''' An empty string means no join table. The constructor fills it from the optional
    ''' jointablename argument.
    ''' </summary>
    Public Property ParentJoinTableName As String = ""

    Public Property Output As Boolean
        Get
            Return m_output
        End Get
        Set(value As Boolean)
            m_output = value
        End Set
    End Property

    ''' <summary>
    ''' The ReadOnly attribute only locks the value in property grids. Code can still assign
    ''' FieldName.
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

    Public Property FieldExpression As String
        Get
            Return _fieldexpression
        End Get
        Set(value As String)
            _fieldexpression = value
        End Set
    End Property

    Public Property FieldAlias As String
        Get
            Return m_fieldalias
        End Get
        Set(value As String)
            m_fieldalias = value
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

    <CategoryAttribute("00. Database"), Description("Data Type")>
    Public ReadOnly Property PrimaryKey As Boolean
        Get
            ' Reads FieldTable on every call, so it follows later changes to the table's primary
            ' key name. For example, a table whose PrimaryKey is "id" makes this true only for the
            ' field named "id".
            If FieldTable.PrimaryKey = _fieldname Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property

    <CategoryAttribute("00. Database"), BrowsableAttribute(False), [ReadOnly](True), Description("Field Name")>
    Public Property ViewTagProperty() As FieldDisplayViewTagProp
        Get
            Return _viewtagprop
        End Get
        Set(ByVal value As FieldDisplayViewTagProp)
            _viewtagprop = value
        End Set
    End Property

End Class
