''' <summary>
''' Chooses the project's default language among the supported languages that have phrases
''' (FormHome.CodeLang, from Locale.xml), switches multi-language output on or off, and edits the
''' phrase texts of the chosen language in place.
''' </summary>
Public Class FormMultiLanguageSupport

    Private Sub FormMultiLanguageSupport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ComboBoxLanguage.Items.Clear()
        ' A supported entry such as "French-fr" offers "French" when Locale.xml has that language.
        For Each sl As String In FormHome.AllSupportedLang
            Dim lang As String = sl.Split("-"c)(0)
            If FormHome.CodeLang.ContainsKey(lang) Then ComboBoxLanguage.Items.Add(lang)
        Next
        ComboBoxLanguage.SelectedItem = FormHome.SystemConfig.DefaultLanguage
        CheckBoxEnableMultiLanguage.Checked = CBool(FormHome.SystemConfig.EnableMultiLanguage)
    End Sub

    Private Sub ComboBoxLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxLanguage.SelectedIndexChanged
        DataGridViewPhrases.DataSource = Nothing
        If ComboBoxLanguage.SelectedIndex < 0 Then Return
        DataGridViewPhrases.DataSource = FormHome.CodeLang(ComboBoxLanguage.Text)
        ' Phrases are found by their name, so only the text can change.
        If DataGridViewPhrases.Columns.Contains("Name") Then DataGridViewPhrases.Columns("Name").ReadOnly = True
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim previous As New Hashtable(FormHome.DefaultLanguagePhrases)
        If ComboBoxLanguage.SelectedIndex >= 0 Then
            FormHome.SystemConfig.DefaultLanguage = ComboBoxLanguage.Text
            FormHome.AppLanguagePhrases = FormHome.CodeLang(ComboBoxLanguage.Text)
        End If
        FormHome.SystemConfig.EnableMultiLanguage = CheckBoxEnableMultiLanguage.Checked
        FormHome.SetDefaultLanguagePhrases()
        ' The texts taken from the previous language's phrases follow the language, as at connect.
        FormHome.ReadAppSettingsPhrases()
        FormHome.TranslatePageTexts(previous)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
