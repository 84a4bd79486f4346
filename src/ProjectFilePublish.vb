' Records one project file with a publish flag; name, path and display text are set only through
' the constructor.
Imports System.ComponentModel.Design
Imports System.ComponentModel

<Serializable>
Public Class ProjectFilePublish
    Sub New(filename As String, path As String, Optional publish As Boolean = True)
        Me.FileName = filename
        Me.Publish = publish
        Me.Path = path
        ' Backslashes become forward slashes, e.g. "css\site.css" shows as "css/site.css".
        Me.DisplayText = path.Replace("\", "/")
    End Sub
    Public Property Publish As Boolean = True

    <[ReadOnly](True)>
    Public Property FileName As String = ""

    <[ReadOnly](True)>
    Public Property Path As String = ""

    <[ReadOnly](True)>
    Public Property DisplayText As String = ""
End Class
