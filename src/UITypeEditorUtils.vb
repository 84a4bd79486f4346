Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
''' <summary>
''' Opens FormRecordDeleteSettings as a modal dialog. The property value is replaced only when the
''' dialog returns OK, so Close or Cancel keeps the existing setting.
''' </summary>
Public Class RecordDeleteSettingEditor
    Inherits UITypeEditor
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        ' Without a component instance or a service provider there is nothing to edit, so the
        ' value is handed back unchanged.
        If context Is Nothing OrElse context.Instance Is Nothing Then Return value
        If provider Is Nothing Then Return value

        service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        ' Without the editor service no dialog can be shown. Unlike the checks above, this path
        ' returns Nothing rather than the incoming value.
        If service Is Nothing Then
            Return Nothing
        End If

        Dim myEditor As New FormRecordDeleteSettings
        ' The form gets the current value before it is shown, so the dialog opens with it.
        myEditor.DelSettings = value
        ' launch the property editor form
        If service.ShowDialog(myEditor) = DialogResult.OK Then
            ' Assign the value returned by the form to the return object
            value = myEditor.DelSettings
        End If
        myEditor.Dispose()

        Return value
    End Function
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' The base style is None, so the grid shows no dialog button when there is no instance.
        ' This matches the early return in EditValue.
        If context Is Nothing OrElse context.Instance Is Nothing Then Return MyBase.GetEditStyle(context)
        ' The editor style is defined as a modal dialog.
        Return UITypeEditorEditStyle.Modal
    End Function

End Class
''' <summary>
''' Same pattern as RecordDeleteSettingEditor, using FormMailSendAction.MailSettings.
''' </summary>
Public Class SendMailActionEditor
    Inherits UITypeEditor
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If context Is Nothing OrElse context.Instance Is Nothing Then Return value
        If provider Is Nothing Then Return value

        service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If service Is Nothing Then
            Return Nothing
        End If

        Dim myEditor As New FormMailSendAction
        myEditor.MailSettings = value
        ' launch the property editor form
        If service.ShowDialog(myEditor) = DialogResult.OK Then
            ' Assign the value returned by the form to the return object
            value = myEditor.MailSettings
        End If
        myEditor.Dispose()

        Return value
    End Function
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If context Is Nothing OrElse context.Instance Is Nothing Then Return MyBase.GetEditStyle(context)
        ' The editor style is defined as a modal dialog.
        Return UITypeEditorEditStyle.Modal
    End Function

End Class
''' <summary>
''' Same pattern, using FormMenuDatasource.SqlText. The property value must be a String or Nothing,
''' because it is converted before the form sees it.
''' </summary>
Public Class MenuDataSourceEditor
    Inherits UITypeEditor
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If context Is Nothing OrElse context.Instance Is Nothing Then Return value
        If provider Is Nothing Then Return value

        service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If service Is Nothing Then
            Return Nothing
        End If

        Dim myEditor As New FormMenuDatasource
        myEditor.SqlText = CType(value, String)
        ' launch the property editor form
        If service.ShowDialog(myEditor) = DialogResult.OK Then
            ' Assign the value returned by the form to the return object
            value = myEditor.SqlText
        End If
        myEditor.Dispose()

        Return value
    End Function
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If context Is Nothing OrElse context.Instance Is Nothing Then Return MyBase.GetEditStyle(context)
        ' The editor style is defined as a modal dialog.
        Return UITypeEditorEditStyle.Modal
    End Function

End Class
''' <summary>
''' Same pattern, using FormEditMenuItems.MenuList.
''' </summary>
Public Class MenuItemsEditor
    Inherits UITypeEditor
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If context Is Nothing OrElse context.Instance Is Nothing Then Return value
        If provider Is Nothing Then Return value

        service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If service Is Nothing Then
            Return Nothing
        End If

        Dim myEditor As New FormEditMenuItems
        myEditor.MenuList = value
        ' launch the property editor form
        If service.ShowDialog(myEditor) = DialogResult.OK Then
            ' Assign the value returned by the form to the return object
            value = myEditor.MenuList
        End If
        myEditor.Dispose()

        Return value
    End Function
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If context Is Nothing OrElse context.Instance Is Nothing Then Return MyBase.GetEditStyle(context)
        ' The editor style is defined as a modal dialog.
        Return UITypeEditorEditStyle.Modal
    End Function

End Class
''' <summary>
''' Same pattern, using FormEmailEditor.EmailSettings.
''' </summary>
Public Class EmailSettingsEditor
    Inherits UITypeEditor
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If context Is Nothing OrElse context.Instance Is Nothing Then Return value
        If provider Is Nothing Then Return value

        service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If service Is Nothing Then
            Return Nothing
        End If

        Dim myEditor As New FormEmailEditor
        myEditor.EmailSettings = value
        ' launch the property editor form
        If service.ShowDialog(myEditor) = DialogResult.OK Then
            ' Assign the value returned by the form to the return object
            value = myEditor.EmailSettings
        End If
        myEditor.Dispose()

        Return value
    End Function
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If context Is Nothing OrElse context.Instance Is Nothing Then Return MyBase.GetEditStyle(context)
        ' The editor style is defined as a modal dialog.
        Return UITypeEditorEditStyle.Modal
    End Function

End Class
''' <summary>
''' Same pattern, using FormEditModelActionStatement.Statement. The value is converted to String, so
''' it must be a String or Nothing.
''' </summary>
Public Class ModelActionEditor
    Inherits UITypeEditor
    Private service As System.Windows.Forms.Design.IWindowsFormsEditorService
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If context Is Nothing OrElse context.Instance Is Nothing Then Return value
        If provider Is Nothing Then Return value

        service = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If service Is Nothing Then
            Return Nothing
        End If

        Dim myEditor As New FormEditModelActionStatement
        myEditor.Statement = CType(value, String)
        ' launch the property editor form
        If service.ShowDialog(myEditor) = DialogResult.OK Then
            ' Assign the value returned by the form to the return object
            value = myEditor.Statement
        End If
        myEditor.Dispose()

        Return value
    End Function
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If context Is Nothing OrElse context.Instance Is Nothing Then Return MyBase.GetEditStyle(context)
        ' The editor style is defined as a modal dialog.
        Return UITypeEditorEditStyle.Modal
    End Function

End Class
