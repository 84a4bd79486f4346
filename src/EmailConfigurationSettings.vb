' Holds sender details and SMTP connection settings for outgoing email as plain string properties,
' each defaulting to empty. The ComponentModel attributes group them under two categories and give
' friendlier display names wherever a property grid shows them. The class is marked serializable,
' so every value, the password included, is written out with the object.
Imports System.ComponentModel
<Serializable()>
Public Class EmailConfigurationSettings


    Private _FromName As String = ""
    <Category("Senders Detail")>
    <DisplayName("Sender Name")>
    Public Property FromName() As String
        Get
            Return _FromName
        End Get
        Set(ByVal value As String)
            _FromName = value
        End Set
    End Property

    Private _Email As String = ""
    <Category("Senders Detail")>
    <DisplayName("Sender Email")>
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set
    End Property

    Private _SMTPHost As String = ""
    <Category("To Use SMTP Server")>
    <DisplayName("SMTP Host Server")>
    Public Property SMTPHost() As String
        Get
            Return _SMTPHost
        End Get
        Set(ByVal value As String)
            _SMTPHost = value
        End Set
    End Property

    ''' <summary>
    ''' The port is kept as a string, so nothing here checks that it is numeric or in range.
    ''' </summary>
    Private _SMTPPort As String = ""
    <Category("To Use SMTP Server")>
    <DisplayName("SMTP Server Port")>
    Public Property SMTPPort() As String
        Get
            Return _SMTPPort
        End Get
        Set(ByVal value As String)
            _SMTPPort = value
        End Set
    End Property

    ''' <summary>
    ''' The description allows either a username or an email address, and both are stored the same
    ''' way.
    ''' </summary>
    Private _SMTPUsername As String = ""
    <Category("To Use SMTP Server")>
    <DisplayName("SMTP Username")>
    <Description("SMTP Username or Email Address")>
    Public Property SMTPUsername() As String
        Get
            Return _SMTPUsername
        End Get
        Set(ByVal value As String)
            _SMTPUsername = value
        End Set
    End Property

    Private _SMTPPassword As String = ""
    <Category("To Use SMTP Server")>
    <DisplayName("SMTP Password")>
    Public Property SMTPPassword() As String
        Get
            Return _SMTPPassword
        End Get
        Set(ByVal value As String)
            _SMTPPassword = value
        End Set
    End Property
End Class
