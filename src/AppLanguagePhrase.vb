' Describes one translatable phrase: its text, a hidden CodeID, a display Name and a hidden
' Description. The Browsable(False) attributes keep CodeID and Description out of a property grid,
' so only Name and Phrase are shown there for editing.
Imports System.ComponentModel

<Serializable>
Public Class AppLanguagePhrase
    Private _CodeID As String
    Private _Name As String
    Private _Phrase As String
    Private _Description As String
	<[ReadOnly](True), Browsable(False)> Public Property CodeID As String
        Get
            Return _CodeID
        End Get
        Set(value As String)
            _CodeID = value
        End Set
    End Property
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
	Public Property Phrase As String
        Get
            Return _Phrase
        End Get
        Set(value As String)
            _Phrase = value
        End Set
    End Property
	<Browsable(False)> Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property
    ''' <summary>
    ''' The arguments come in the order phrase, code, name, description, which differs from the
    ''' order of the properties. Desc defaults to an empty string, so Description is never Nothing
    ''' when the caller leaves it out.
    ''' </summary>
    Public Sub New(ByVal Phrase As String, ByVal Code As String, ByVal Name As String, Optional ByVal Desc As String = "")
		Me.Phrase = Phrase
        Me.CodeID = Code
        Me.Description = Desc
        Me.Name = Name
    End Sub
End Class
