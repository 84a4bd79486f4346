' Lets the user pick a theme from a combo box, edit its navbar background and text colour through
' data bindings, and see the result live in an embedded browser preview. Choosing a theme swaps
' seltheme by index, rebinds the controls and changes the preview stylesheet, while navbar edits
' rebuild a class string that is applied to the preview's navbar element. Button1 stores the
' current theme in FormHome.SystemConfig.
Imports Newtonsoft.Json
Public Class FormProjectTheme
    ''' <summary>
    ''' Must be in the same order as the ComboBoxThemeSelect items, because the selected index is
    ''' used directly as the list index.
    ''' </summary>
    Public ThemeList As New List(Of TemplateDirInfo)
    Dim seltheme As TemplateDirInfo
    Dim CompletedLoad As Boolean = False
    Dim NavbarClass As String = "bg-primary navbar-dark"

    Private Sub FormProjectTheme_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        seltheme = FormHome.SystemConfig.TemplateInfo

        'Select the current theme in the template list
        For Each item As String In ComboBoxThemeSelect.Items
            ' This is a case-insensitive suffix match, so a theme named "Flatly" selects an item
            ' ending in "flatly.css".
            If item.ToLower.EndsWith(seltheme.Name.ToLower + ".css") Then
                ComboBoxThemeSelect.SelectedItem = item
                Exit For
            End If
        Next
        UpdateTxtBindings()
        updatepreview()


    End Sub

    Public Sub UpdateTxtBindings()
        ' Clearing first means the same property is never bound twice.
        CheckBoxTextColor.DataBindings.Clear()
        ComboBoxBgColor.DataBindings.Clear()

        CheckBoxTextColor.DataBindings.Add("Checked", seltheme, "NavbarLightText")
        ComboBoxBgColor.DataBindings.Add("Text", seltheme, "NavbarVariant")

    End Sub
    ''' <summary>
    ''' The ?. operator skips the update while no document is loaded.
    ''' </summary>
    Private Sub updatepreview()

        'Update Theme Preview
        WebBrowser1.Document?.GetElementById("selectedtheme").SetAttribute("href", seltheme.CssPath)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FormHome.SystemConfig.TemplateInfo = seltheme
    End Sub

    Private Sub ComboBoxThemeSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxThemeSelect.SelectedIndexChanged
        seltheme = ThemeList(ComboBoxThemeSelect.SelectedIndex)
        UpdateTxtBindings()
        updatepreview()
    End Sub


    Private Sub ComboBoxBgColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxBgColor.SelectedIndexChanged
        ' Light or white is checked before dark, so these values clear the light-text flag, while
        ' a value like "primary" leaves the flag as it is.
        If ComboBoxBgColor.Text.ToLower.Contains("light") Or ComboBoxBgColor.Text.ToLower.Contains("white") Then
            seltheme.NavbarLightText = False
            CheckBoxTextColor.Checked = False
        ElseIf ComboBoxBgColor.Text.ToLower.Contains("dark") Then
            seltheme.NavbarLightText = True
            CheckBoxTextColor.Checked = True
        End If
        SetNavClass()
    End Sub


    Private Sub CheckBoxTextColor_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTextColor.CheckedChanged
        SetNavClass()
    End Sub

    Private Sub SetNavClass()
        If CheckBoxTextColor.Checked Then
            ' For example, Text "Dark" with the box checked gives "bg-dark navbar-dark".
            NavbarClass = "bg-" + ComboBoxBgColor.Text.ToLower + " navbar-dark"
        Else
            NavbarClass = "bg-" + ComboBoxBgColor.Text.ToLower + " navbar-light"
        End If
        NavbarClass = "navbar navbar-expand-lg  fixed-top " + NavbarClass
        WebBrowser1.Document?.GetElementById("navbar").SetAttribute("classname", NavbarClass)
    End Sub
End Class
