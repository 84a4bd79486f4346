''' <summary>
''' One layout file of the chosen template: its file name and its text, whose placeholders are
''' filled when the project is published.
''' </summary>
<Serializable>
Public Class ProjectLayoutCode
    Public Sub New(ByVal n As String, ByVal c As String)
        Name = n
        Code = c
    End Sub
    Public Property Name As String = ""
    Public Property Code As String = ""
End Class
