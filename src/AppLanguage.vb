' Holds one user interface language as a name, an abbreviation and a list of AppLanguagePhrase
' entries. Name and Abbr carry ReadOnly(True), so a property grid shows them but will not let the
' user edit them, while Phrases stays editable.
Imports System.ComponentModel

<Serializable>
Public Class AppLanguage
    Private _Name As String
    Private _Abbr As String
    Private _Phrases As List(Of AppLanguagePhrase)
    <[ReadOnly](True)> Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    <[ReadOnly](True)> Property Abbr As String
        Get
            Return _Abbr
        End Get
        Set(value As String)
            _Abbr = value
        End Set
    End Property

    Public Property Phrases As List(Of AppLanguagePhrase)
        Get
            Return _Phrases
        End Get
        Set(value As List(Of AppLanguagePhrase))
            _Phrases = value
        End Set
    End Property

    ''' <summary>
    ''' Only Name is set here. Abbr stays Nothing until it is assigned, and Phrases starts as an
    ''' empty list so callers can add to it straight away.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        Me.Name = Name
        Me.Phrases = New List(Of AppLanguagePhrase)
    End Sub
End Class
