''' <summary>
''' Used when a project file or the settings file is read: only the program's own types, lists and
''' arrays of them, and the colours and sizes they keep are brought back. Any other type named in
''' the file stops the read with a SerializationException.
''' </summary>
Public Class ProjectFileBinder
    Inherits Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
        Dim t As Type = Type.GetType(typeName & ", " & assemblyName)
        If t Is Nothing OrElse Not IsProjectType(t) Then
            Throw New Runtime.Serialization.SerializationException("The file holds a type that is not part of a project: " & typeName)
        End If
        Return t
    End Function

    Private Shared Function IsProjectType(t As Type) As Boolean
        If t.IsArray Then Return IsProjectType(t.GetElementType())
        If t.IsGenericType Then Return t.GetGenericTypeDefinition() Is GetType(List(Of )) AndAlso t.GetGenericArguments().All(AddressOf IsProjectType)
        Return t.Assembly Is GetType(ProjectObjects).Assembly OrElse t.IsPrimitive OrElse t Is GetType(String) OrElse t Is GetType(Color) OrElse t Is GetType(Size)
    End Function
End Class
