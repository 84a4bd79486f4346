''' <summary>
''' Edits a PaginationSettings object in a dialog. Load copies its flags and page-style string into
''' checkboxes and radio buttons and binds the load-more text box straight to the object. Button1
''' writes the controls back and, when CheckBox4 is checked, copies the settings into every "list"
''' action page of FormHome.ActiveTables before closing with OK. The checkbox and radio handlers
''' only swap preview images and show or hide panels. SetValue must be assigned before the form
''' loads, because Load reads it immediately.
''' </summary>
Public Class FormSetPagination

    Public Property SetValue As PaginationSettings

    Private Sub FormSetPagination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        recordcount.Checked = SetValue.RecordCount
        pagecount.Checked = SetValue.JumpList
        pagelimit.Checked = SetValue.LimitCount
        ' These strings must match exactly the ones Button1_Click writes; an unmatched style
        ' leaves the radios at their designer defaults.
        If SetValue.PageStyle = "NumericPrevNext" Then
            numprevnext.Checked = True
        ElseIf SetValue.PageStyle = "Prevnext" Then
            prevnextonly.Checked = True
        ElseIf SetValue.PageStyle = "InifinteScroll" Then
            infiniteload.Checked = True
        ElseIf SetValue.PageStyle = "LoadMore" Then
            loadmoreradio.Checked = True
        End If
        ' Adding a second binding for "Text" would throw, so the old one is cleared first. Through
        ' this binding, typed text reaches SetValue as soon as validation pushes it, not only on
        ' Button1.
        TextBoxLoadMoreText.DataBindings.Clear()
        TextBoxLoadMoreText.DataBindings.Add("Text", SetValue, "LoadmoreButtonText")
        ' Radio CheckedChanged fires only when a value changes, so the panels are synced here by a
        ' direct call.
        PageStyleRadio_CheckedChanged()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SetValue.RecordCount = recordcount.Checked
        SetValue.JumpList = pagecount.Checked
        SetValue.LimitCount = pagelimit.Checked
        ' If no radio is checked, PageStyle keeps its previous value.
        If numprevnext.Checked Then
            SetValue.PageStyle = "NumericPrevNext"
        ElseIf prevnextonly.Checked Then
            SetValue.PageStyle = "Prevnext"
        ElseIf loadmoreradio.Checked Then
            SetValue.PageStyle = "LoadMore"
        ElseIf infiniteload.Checked Then
            SetValue.PageStyle = "InifinteScroll"
        End If

        ' The page type is compared in lower case, so "List" matches. LinkRangeLimit is copied
        ' although this dialog does not edit it, and LoadmoreButtonText is not copied.
        If CheckBox4.Checked Then
            For Each table In FormHome.ActiveTables
                For Each page In table.ActionPages
                    If page.Type.ToLower = "list" Then
                        page.ListPageProperty.PaginationSettings.PageStyle = SetValue.PageStyle
                        page.ListPageProperty.PaginationSettings.JumpList = SetValue.JumpList
                        page.ListPageProperty.PaginationSettings.LimitCount = SetValue.LimitCount
                        page.ListPageProperty.PaginationSettings.LinkRangeLimit = SetValue.LinkRangeLimit
                        page.ListPageProperty.PaginationSettings.RecordCount = SetValue.RecordCount
                    End If
                Next
            Next
        End If

        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub numprevnext_CheckedChanged(sender As Object, e As EventArgs) Handles numprevnext.CheckedChanged
        If numprevnext.Checked Then
            PictureBox4.Image = My.Resources.numprevnext1
        Else
            PictureBox4.Image = My.Resources.prevnext
        End If
    End Sub

    Private Sub pagecount_CheckedChanged_1(sender As Object, e As EventArgs) Handles pagecount.CheckedChanged
        If pagecount.Checked Then
            PictureBox1.Visible = True
        Else
            PictureBox1.Visible = False
            ' Zoom is set only when this is the last of the three boxes cleared; checking a box
            ' again does not restore the earlier size mode.
            If Not recordcount.Checked And Not pagelimit.Checked Then
                PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If
    End Sub

    Private Sub recordcount_CheckedChanged_1(sender As Object, e As EventArgs) Handles recordcount.CheckedChanged
        If recordcount.Checked Then
            PictureBox2.Visible = True
        Else
            PictureBox2.Visible = False
            If Not pagecount.Checked And Not pagelimit.Checked Then
                PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If
    End Sub

    Private Sub pagelimit_CheckedChanged_1(sender As Object, e As EventArgs) Handles pagelimit.CheckedChanged
        If pagelimit.Checked Then
            PictureBox3.Visible = True
        Else
            PictureBox3.Visible = False
            If Not pagecount.Checked And Not recordcount.Checked Then
                PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If
    End Sub

    ''' <summary>
    ''' This parameterless handler serves all four radios. A switch fires it twice, once for the
    ''' radio unchecked and once for the one checked, and only the final state matters.
    ''' </summary>
    Private Sub PageStyleRadio_CheckedChanged() Handles prevnextonly.CheckedChanged, numprevnext.CheckedChanged, loadmoreradio.CheckedChanged, infiniteload.CheckedChanged
        If loadmoreradio.Checked Then
            PanelPagination.Visible = False
            PanelLoadMore.Visible = True
        ElseIf infiniteload.Checked Then
            PanelPagination.Visible = False
            PanelLoadMore.Visible = False
        Else
            PanelPagination.Visible = True
            PanelLoadMore.Visible = False
        End If
    End Sub
End Class
