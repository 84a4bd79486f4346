' Describes one joined table for a query: its name, alias, join type and the left and right fields
' of the join. The Table property picks its value from ListboxEditor's shared data source.
Imports System.ComponentModel
Imports System.Drawing.Design

<Serializable>
Public Class JoinTableModel
    Private _tablename As String = ""
    Private _tablefields As String = ""
    Private _joincondition As String = ""
	<Category("01"), Description("Join Condition")> Property JoinType As String
    <Editor(GetType(ListboxEditor), GetType(UITypeEditor))>
	<Category("01"), Description("Select The Table Name")> Public Property Table() As String
        Get
            Return _tablename
        End Get
        Set(ByVal value As String)
            _tablename = value
        End Set
    End Property
    Property TableAlias As String = ""
    ''' <summary>
    ''' The parameterless constructor refills the shared ListboxEditor.dsource with the names of
    ''' FormHome.ActiveTables, which the Table drop-down lists. The other constructor leaves that
    ''' list as it is.
    ''' </summary>
    Public Sub New()
        _tablename = ""
        _tablefields = ""
        _joincondition = ""
        ListboxEditor.dsource.Clear()
        For Each dt In FormHome.ActiveTables
            ListboxEditor.dsource.Add(dt.Name)
        Next
    End Sub
    Public Sub New(ByVal tname As String, Optional ByVal tfields As String = "", Optional ByVal tcond As String = "")
        _tablename = tname
        _tablefields = tfields
        _joincondition = tcond
    End Sub
    <Category("01"), Description("Join Condition")> Public Property LeftField() As String
    <Category("01"), Description("Join Condition")> Public Property RightField() As String
End Class
