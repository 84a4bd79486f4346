' Links a master table field to a detail table field and holds how the detail records are shown:
' the display text, link class, icon, display style and the included detail pages. ToString gives
' a short summary for the property grid. JoinTableFieldDisplay decides whether the display text
' names a real field of the detail table.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable>
Public Class RecordDetailRelation
    Implements ICloneable

    ''' <summary>
    ''' Makes a deep copy by serializing to memory and reading it back. Serialize throws if any
    ''' object reachable from this one is not serializable.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim stream As MemoryStream = New MemoryStream()
        Dim formatter As BinaryFormatter = New BinaryFormatter()
        formatter.Serialize(stream, Me)
        stream.Seek(0, SeekOrigin.Begin)
        Return formatter.Deserialize(stream)
    End Function

    ''' <summary>
    ''' For example, orders.id linked to items.order_id with no detail pages gives "orders . id =
    ''' items . order_id". If pages exist, the names of the included pages are joined with commas,
    ''' which gives an empty string when none are included. If any of the four names is blank, the
    ''' result is "Set Relation".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim str As String
        If MasterTable <> "" And MasterField <> "" And DetailTable <> "" And DetailFieldName <> "" Then

            If DetailPage IsNot Nothing Then

                If DetailPage.Count > 0 Then
                    Dim included = DetailPage.FindAll(Function(d) d.Include = True)
                    Dim listoffields = included.Select(Function(c) c.PageName).ToList()
                    str = String.Join(",", listoffields)
                Else
                    str = MasterTable & " . " & MasterField & " = " & DetailTable & " . " & DetailFieldName
                End If

            Else
                str = MasterTable & " . " & MasterField & " = " & DetailTable & " . " & DetailFieldName
            End If

        Else
            str = "Set Relation"
        End If
        Return str
    End Function

    Private joinfield As Boolean = False

    Public Sub New(ByVal MTable As String, ByVal Mfield As String)
        MasterTable = MTable
        MasterField = Mfield
    End Sub

	Public Property MasterTable As String = ""

	Public Property MasterField As String = ""

	Public Property DetailTable As String = ""

	Public Property DetailFieldName As String = ""

    Private listofpages As List(Of MasterDetailPage)

    ''' <summary>
    ''' Returns True only when RecordDisplayText has the form "[DetailTable_field]" and that field
    ''' exists in the detail table among FormHome.ActiveTables.
    ''' </summary>
    Public Function JoinTableFieldDisplay() As Boolean
        If DetailTable = "" Or DetailFieldName = "" Then
            Return False
        ElseIf RecordDisplayText = "--RecordValue--" Or RecordDisplayText = "" Or RecordDisplayText.Contains("$data") Then
            Return False
        Else
            If RecordDisplayText.StartsWith("[") Then
                ' With DetailTable "items", the text "[items_price]" becomes "price". The text
                ' "[price]" has no prefix to remove, so it stays "[price" and matches no field.
                Dim cleanprefix = RecordDisplayText.Replace("[" & DetailTable & "_", "").Trim("]"c)
                Dim tb = (From d In FormHome.ActiveTables Where d.Name = DetailTable).FirstOrDefault
                If tb.Fields.Exists(Function(d) d.FieldName = cleanprefix) Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' The default marker value makes JoinTableFieldDisplay return False.
    ''' </summary>
    Public Property RecordDisplayText As String = "--RecordValue--"

    Public Property RecordLinkClass As String = "btn btn-sm btn-primary"
    Public Property RecordIcon As String = "vradicon[visibility]vradicon"

    <TypeConverter(GetType(MasterDetailDisplayList))>
    Public Property DetailDisplayStyle As String = "Modal"

    <TypeConverter(GetType(MasterDetailDisplayList))>
    Public Property DetailPage As List(Of MasterDetailPage)
        Get
            If listofpages Is Nothing Then
                listofpages = New List(Of MasterDetailPage)
            End If
            Return listofpages
        End Get
        Set(ByVal value As List(Of MasterDetailPage))
            listofpages = value
        End Set
    End Property

End Class
