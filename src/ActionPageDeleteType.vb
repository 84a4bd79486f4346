' Defines three serializable settings classes: delete behaviour, mail sending, and the options for
' a page that deletes records. SendActionMailSettings is also used by the add page.
' ActionPageDeleteType reads its prompt and message defaults from FormHome.AppSettings when it is
' built, and it holds its own mail settings object behind MailAction.
Imports System.ComponentModel

<Serializable>
Public Class RecordDeleteSettings
    ''' <summary>
    ''' A new instance deletes the record by default, with an empty update field name and the update
    ''' value "deleted".
    ''' </summary>
    Public Property DeleteRecord As Boolean = True
    Public Property UpdateFieldname As String = ""
    Public Property UpdateFieldValue As String = "deleted"
End Class
<Serializable>
Public Class SendActionMailSettings
    ''' <summary>
    ''' Mail is off until SendMail is set, whatever title, body and recipient are filled in.
    ''' </summary>
    Public Property SendMail As Boolean = False
    Private _recemail As String

    <DisplayName("Mail Title")>
    Public Property MailTitle As String = ""
    <Editor(GetType(CustomHtmlEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Mail Body")>
    Public Property MailBody As String = ""
    Public Property ReceipientEmail As String = "DEFAULT_EMAIL"

End Class
<Serializable>
Public Class ActionPageDeleteType
    Private _deletesetting As New RecordDeleteSettings

    Private _mailsetting As New SendActionMailSettings
    <Editor(GetType(SendMailActionEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Mail Action Settings")>
    <Category("02. General")>
    Public Property MailAction As SendActionMailSettings
        Get
            Return _mailsetting
        End Get
        Set(value As SendActionMailSettings)
            _mailsetting = value
        End Set
    End Property
    <Category("01. General"),
     Description("Flash Message Before Deleting The Record")>
    Public Property PromptMessageBeforeDelete As String = FormHome.AppSettings.PromptMessageBeforeDelete
    <Category("01. General"),
     Description("Prompt Display Style")>
    Public Property PromptDisplayStyle As DeleteConfirmDialog = FormHome.AppSettings.PromptDisplayStyle

    <Category("01. General"),
     Description("Flash Message After Record Delete")>
    Public Property MessageAfterDelete As String = FormHome.AppSettings.MessageAfterDelete
    <TypeConverter(GetType(ActionPageListConverter))>
    <DisplayName("Redirect To After Delete")>
    <Category("01. General"),
     Description("Page To Go To After Record Delete")>
    Public Property RedirectToAfterDelete As String = "--PreviousPage--"
    <Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Action After Delete")>
    <Category("01. General"),
     Description("Php Statment to Execute After  Record Delete")>
    Public Property ActionAfterDelete As String = ""

    <Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Action Before Delete")>
    <Category("01. General"),
     Description("Php Statment to Execute Before Record Delete")>
    Public Property ActionBeforeDelete As String = ""

End Class
