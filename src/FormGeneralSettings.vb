''' <summary>
''' Edits the global defaults held by FormHome.AppSettings and can push a changed option onto all
''' generated pages.
''' </summary>
Public Class FormGeneralSettings
    Private Sub FormGeneralSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The grid edits this shared object in place, so each change is live for the rest of the
        ' application at once, and the Okay button only writes it out. Closing the window another
        ' way keeps the changes in memory without saving them.
        PropertyGrid1.SelectedObject = FormHome.AppSettings
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Saving comes first, then setting DialogResult closes the modal dialog with OK. The designer
    ''' also gives this button DialogResult OK.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FormHome.SaveAppSettings()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub PropertyGrid1_Click(sender As Object, e As EventArgs) Handles PropertyGrid1.Click

    End Sub

    ''' <summary>
    ''' Runs after each single edit in the grid. With the box ticked, the new value is copied onto
    ''' every action page of every active table, overwriting values set on individual pages.
    ''' Unticking it changes only the global default. The Case labels are matched against the label
    ''' the grid shows, so renaming a property or giving it a display name stops its case from
    ''' matching, and an unmatched label is silently ignored.
    ''' </summary>
    Private Sub PropertyGrid1_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        Dim myTables As List(Of DBTable) = FormHome.ActiveTables
        ' And evaluates both sides, so ActiveTables must not be Nothing even when the box is
        ' unticked. With no tables, no case runs at all, which also skips the menu and theme
        ' updates below.
        If TxtApply.Checked And myTables.Count > 0 Then 'Apply to all by default
            ' Value is an Object assigned late-bound to typed properties, so each target must
            ' accept the type the grid produces. A mismatch throws at run time partway through a
            ' loop, leaving the pages already visited changed.
            Select Case e.ChangedItem.Label
                ' The global name and the page property differ here. For example, 3 tables with 4
                ' action pages each get 12 RecordLimit values set to the new limit.
                Case "QueryLimit"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.RecordLimit = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                ' Menu style and theme are application-wide, not per page, yet they are still
                ' gated by the checkbox and table count above.
                Case "MenuStyle"
                    FormHome.SystemConfig.SelectedMenuStyle.SetMenu(e.ChangedItem.Value)
                    ' The menu configuration form is set as well as the system config, so both
                    ' hold the same style.
                    FormMenuConfiguration.SetMenu(e.ChangedItem.Value)
                Case "DefaultAppTheme"
                    FormHome.SetAppTheme()
                Case "ExportButton"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.ExportButton = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                ' JSON and CSV import are separate flags on the same ImportCSVData object, and
                ' each case sets only its own.
                Case "JsonDataImport"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ImportCSVData.JsonEnabled = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "CSVDataImport"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ImportCSVData.Enabled = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ListSequence"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.ListSequence = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ListCheckBox"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.IncludeCheckbox = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ListPageDisplayType"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.DisplayType = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ActionButtonDisplayStyle"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ActionButtonDisplayStyle = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "EmptyRecordMessage"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.EmptyRecordMessage = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "PromptMessageBeforeDelete"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.DeletePageProperty.PromptMessageBeforeDelete = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "PromptDisplayStyle"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.DeletePageProperty.PromptDisplayStyle = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "MessageAfterDelete"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.DeletePageProperty.MessageAfterDelete = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "MessageAfterUpdate"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.EditPageProperty.MessageAfterUpdate = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "MessageAfterAdd"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.AddPageProperty.MessageAfterAdd = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                ' One global layout drives both the edit page and the add page of every action
                ' page.
                Case "FormLayout"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.EditPageProperty.FormLayoutType = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.AddPageProperty.FormLayoutType = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ModalEdit"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ModalEdit = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ModalAdd"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ModalAdd = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ModalView"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ModalView = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "PaginationStyle"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.PageStyle = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "LoadMoreButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.LoadmoreButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "LoadCompletedText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.LoadmoreCompletedText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "LoadIndicatorType"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.LoadIndicatorType = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "LoadIndicatorSize"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.LoadIndicatorSize = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "LoadIndicatorPosition"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.LoadIndicatorPosition = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "LoadIndicatorText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.PaginationSettings.LoadIndicatorText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                ' Several labels differ from their target names, by a plural or a Variant suffix.
                ' The case text must match the grid label exactly, not the page property.
                Case "TableBorderStyles"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableBorderStyle = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "TableStriped"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableStriped = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "TableCompact"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableCompact = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "TableHoverable"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableHoverable = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "TableDark"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableDark = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "TableHeaderBackgroundVariant"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableHeaderBackground = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)

                Case "TableHeaderTextVariant"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.TableHeaderTextColor = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "AjaxPage"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.AjaxPage = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "EditPageSubmitButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.EditPageProperty.SubmitButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "AddPageSubmitButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.AddPageProperty.SubmitButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                ' Captcha is turned on or off for add and edit pages together.
                Case "EnableCaptchaValidation"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.AddPageProperty.EnableCaptchaValidation = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.EditPageProperty.EnableCaptchaValidation = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "EditButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.EditButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ViewButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ViewButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "DeleteButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.DeleteButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                ' View pages keep their button texts under TableTemplateProperty, apart from the
                ' list page's TableTemplateOptions, so list and view texts are set independently.
                Case "ViewPageEditButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ViewPageProperty.TableTemplateProperty.EditButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ViewPageDeleteButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ViewPageProperty.TableTemplateProperty.DeleteButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ExportButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ExportButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ViewPageExportButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ViewPageProperty.TableTemplateProperty.ExportButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ImportButtonText"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ImportButtonText = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                ' This reaches one level deeper and sets Required on every form field of every
                ' page, replacing any choice made on a single field.
                Case "FormFieldValidationRequired"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.FormFields.ForEach(Sub(f)
                                                                                            f.Required = e.ChangedItem.Value
                                                                                        End Sub)
                                                               End Sub)
                                     End Sub)
                Case "InlineEdit"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.InlineEdit = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "UsePopoverDisplay"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.UsePopoverDisplay = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ShowButtons"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ShowButtons = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "ActivateMode"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.ActivateMode = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "EditFieldControlType"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.EditFieldControlType = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
                Case "Placement"
                    myTables.ForEach(Sub(t)
                                         t.ActionPages.ForEach(Sub(a)
                                                                   a.ListPageProperty.TableTemplateOptions.Placement = e.ChangedItem.Value
                                                               End Sub)
                                     End Sub)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reset replaces only the global defaults. Tables and pages already changed through
    ''' apply-to-all keep their values.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("Reset settings back to default. Some changes will take effect when you restart application", MsgBoxStyle.YesNo, "Reset Global Setting") = vbYes Then
            ' This swaps in a new object instead of clearing the old one, so the grid still points
            ' at the previous instance. Closing right after keeps further edits from going to an
            ' object FormHome no longer holds.
            FormHome.AppSettings = New SystemDefaultSettings
            FormHome.SaveAppSettings()
            MsgBox("Changes will take effect when next you start new application", MsgBoxStyle.Information, "Global Settings has been reset to default")
            ' Close on a modal dialog leaves the caller with DialogResult Cancel, even though the
            ' reset was saved.
            Close()
        End If
    End Sub
End Class
