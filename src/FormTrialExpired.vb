''' <summary>
''' Trial notice shown by FormHome.CheckTrialPeriod. While trial days remain the user may go on;
''' once FormHome.TrialDaysRem is 0, closing this dialog in any way sets FormHome.CloseApp so the
''' program ends.
''' </summary>
Public Class FormTrialExpired

    Private Sub FormTrialExpired_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = FormHome.AppName & " Trial"
        If FormHome.TrialDaysRem > 0 Then
            LabelTitle.Text = "Trial Version"
            LabelMessage.Text = "You are using a trial version of " & FormHome.AppName & "." & vbCrLf & vbCrLf &
                "Trial days remaining: " & FormHome.TrialDaysRem
            ButtonContinue.Visible = True
        Else
            LabelTitle.Text = "Trial Period Expired"
            LabelMessage.Text = "The trial period of " & FormHome.AppName & " has expired." & vbCrLf & vbCrLf &
                "Please visit " & FormHome.EvvaNexSiteAddr & " for more info."
            ButtonContinue.Visible = False
        End If
    End Sub

    Private Sub ButtonContinue_Click(sender As Object, e As EventArgs) Handles ButtonContinue.Click
        If FormHome.TrialDaysRem > 0 Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        FormHome.CloseApp = True
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FormTrialExpired_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' An expired trial ends the program however the dialog is closed.
        If FormHome.TrialDaysRem <= 0 Then
            FormHome.CloseApp = True
        End If
    End Sub
End Class
