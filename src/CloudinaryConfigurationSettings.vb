''' <summary>
''' Holds three string settings for a cloud account, a cloud name, an API key and an app secret,
''' each defaulting to empty and exposed through plain get/set properties. The class is marked
''' serializable so it can be binary-serialized with other objects.
''' </summary>
<Serializable>
Public Class CloudinaryConfigurationSettings
    Private _CloudName As String = ""
    Public Property CloudName() As String
        Get
            Return _CloudName
        End Get
        Set(ByVal value As String)
            _CloudName = value
        End Set
    End Property

    Private _ApiKey As String = ""
    Public Property ApiKey() As String
        Get
            Return _ApiKey
        End Get
        Set(ByVal value As String)
            _ApiKey = value
        End Set
    End Property

    Private _AppSecret As String = ""
    Public Property AppSecret() As String
        Get
            Return _AppSecret
        End Get
        Set(ByVal value As String)
            _AppSecret = value
        End Set
    End Property
End Class
