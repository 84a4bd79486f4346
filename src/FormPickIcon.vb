''' <summary>
''' Shows the icon gallery page of the project's icon pack (navigated by FormHome). The form is the
''' page's ObjectForScripting, so the page's script calls window.external.SelectIcon('icon-id').
''' An id can also be typed in TextBoxIconId.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)>
Public Class FormPickIcon
    ''' <summary>
    ''' The picked icon as a pseudo icon tag, e.g. "vradicon[add]vradicon".
    ''' </summary>
    Public SelectedIcon As String = ""

    Public Sub SelectIcon(iconid As String)
        SelectedIcon = "vradicon[" & iconid.Trim & "]vradicon"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If TextBoxIconId.Text.Trim <> "" Then SelectIcon(TextBoxIconId.Text)
    End Sub

    Private Sub FormPickIcon_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBoxIconId.Clear()
    End Sub
End Class
