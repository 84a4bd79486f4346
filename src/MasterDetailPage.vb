''' <summary>
''' Describes a detail page shown under a master record: whether it is included, its fixed name, its
''' tab title and its field settings. ToString returns the page name.
''' </summary>
<Serializable>
Public Class MasterDetailPage
    Private listoffields As List(Of LabelValue)
    Overrides Function ToString() As String
        Return PageName
    End Function
	Public Sub New(ByVal name As String, ByVal inc As Boolean)
		Include = inc
		PageName = name
        TabTitle = MakeTextReadable(name)
	End Sub

	Public Property Include As Boolean = True

    Public ReadOnly Property PageName As String = ""

    Public Property TabTitle As String = ""

    ''' <summary>
    ''' Created on first read, so callers never receive Nothing.
    ''' </summary>
    Public Property PageFieldsProps As List(Of LabelValue)
        Get
            If listoffields Is Nothing Then
                listoffields = New List(Of LabelValue)
            End If
            Return listoffields
        End Get
        Set(value As List(Of LabelValue))
            listoffields = value
        End Set
    End Property
End Class
