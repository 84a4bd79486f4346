''' <summary>
''' Serializable holder for three string settings, each starting non-null rather than Nothing.
''' </summary>
<Serializable()>
Public Class AmazonConfigurationSettings

    Public Property CloudName As String = ""
    Public Property ApiKey As String = ""
    Public Property AppSecret As String = ""

End Class
