Imports System.Windows.Forms.Design

''' <summary>
''' Modal string editor that builds its own dialog in code. The dialog is a text box and a Save
''' &amp; Exit button placed on the form held in myForm.
''' </summary>
Public Class StringEditor
    Inherits System.Drawing.Design.UITypeEditor
    ''' <summary>
    ''' Holds the text captured by btnSaveClick. When the dialog is saved, EditValue returns this
    ''' field rather than the value it was given.
    ''' </summary>
    Public strPassedFromForm As String
    ''' <summary>
    ''' Created once per StringEditor instance, so every EditValue call on that instance shows this
    ''' same Form object.
    ''' </summary>
    Private myForm As New Form
    Private edSvc As IWindowsFormsEditorService

    Public Sub New()
    End Sub

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle
        ' Always Modal, whatever the context, so the grid always offers the "..." button for this
        ' editor.
        Return System.Drawing.Design.UITypeEditorEditStyle.Modal
    End Function 'GetEditStyle

    ''' <summary>
    ''' Adds the controls, shows myForm through the editor service, then returns strPassedFromForm
    ''' when the dialog is saved, or the incoming value otherwise.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext,
    ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        ' Access the property browser's UI display service, 
        ' which you use to display a UI.
        edSvc = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

        ' Exit if service is unavailable
        If Not edSvc Is Nothing Then
            myForm.Controls.Clear()

            Dim edtControl As New Windows.Forms.TextBox
            Dim btn As New Windows.Forms.Button

            ' Define a TextBox control to associate with 
            ' the UITypeEditor. 

            edtControl.Name = "txtHtmlMessage"
            edtControl.Location = New System.Drawing.Point(10, 20)
            edtControl.Size = New Point(150, 50)
            edtControl.TabIndex = 1
            edtControl.Text = Convert.ToString(value)
            ' btnSaveClick finds this box by its type and by the name txtHtmlMessage, so the name
            ' set above must match the check there.
            myForm.Controls.Add(edtControl)


            btn.Text = "Save & Exit"
            btn.Size = New Point(100, 30)
            btn.Location = New Point(40, 50)
            ' Text is captured only through this handler. Closing the dialog any other way leaves
            ' strPassedFromForm as it was.
            AddHandler btn.Click, AddressOf btnSaveClick
            myForm.Controls.Add(btn)

            ' Display the UI providing edtControl, 
            ' which is the TextBox control. This control 
            ' is passed as the IWindowsFormsEditorService object 
            ' (edSvc) is passed to this method.
            If edSvc.ShowDialog(myForm) = System.Windows.Forms.DialogResult.OK Then
                value = strPassedFromForm
            End If

        End If

        ' Reached whether or not the service was found. Without a service, or when the dialog
        ' closes without saving, the incoming value is returned.

        Return value
    End Function 'EditValue

    ''' <summary>
    ''' Copies the text of the text box named txtHtmlMessage into strPassedFromForm, then closes
    ''' myForm. Closing the form ends the ShowDialog call in EditValue.
    ''' </summary>
    Private Sub btnSaveClick(sender As Object, e As EventArgs)
        For Each obj As Windows.Forms.Control In myForm.Controls
            If TypeOf obj Is Windows.Forms.TextBox Then
                If obj.Name = "txtHtmlMessage" Then
                    strPassedFromForm = obj.Text
                End If
            End If
        Next
        myForm.DialogResult = System.Windows.Forms.DialogResult.OK
        myForm.Close()
    End Sub
End Class


''' <summary>
''' Edits a data-source value through FormFieldDatasource. The form is seeded with the current value
''' and the label of the property being edited.
''' </summary>
Public Class SqlDataSourceEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    ''' <summary>
    ''' The dialog runs only when the context has an Instance and a provider is given. With no
    ''' Instance or no provider, value comes back unchanged.
    ''' </summary>
    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]


        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),  _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                Dim strForm As New FormFieldDatasource
                strForm.src = value
                ' Read from the property descriptor, so the form shows the label of whichever
                ' property opened it.
                strForm.DisplayName = context.PropertyDescriptor.DisplayName
                ' Display the Windows Form from the Designer. 
                If service.ShowDialog(strForm) = System.Windows.Forms.DialogResult.OK Then
                    ' Only an OK result replaces value. Any other result returns the incoming
                    ' value untouched.
                    value = strForm.src
                End If
                strForm.Dispose()
            Else
                ' A provider without an editor service yields Nothing here, not the incoming value
                ' kept by the skipped-dialog path.
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        ' Both checks must pass for Modal. Otherwise the base editor's style, None, is returned
        ' and the grid shows no "..." button.
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Opens the same FormFieldDatasource as SqlDataSourceEditor, but neither the current value nor a
''' display name is handed to it.
''' </summary>
Public Class DbTableFieldEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim strForm As New FormFieldDatasource
                ' The form starts from its own state. On OK, its src becomes the new value;
                ' otherwise the incoming value is returned.
                If service.ShowDialog(strForm) = System.Windows.Forms.DialogResult.OK Then
                    value = strForm.src
                End If
                strForm.Dispose()
            Else
                ' Nothing, not the incoming value, when the editor service is missing.
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits a RecordFooterExpression through FormFooterExpression.
''' </summary>
Public Class RecordFooterExpressionEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]
        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 

                Dim strForm As New FormFooterExpression
                ' DirectCast accepts only Nothing or a RecordFooterExpression, including derived
                ' types. Any other value throws InvalidCastException before the dialog opens.
                strForm.Record = DirectCast(value, RecordFooterExpression)
                If service.ShowDialog(strForm) = System.Windows.Forms.DialogResult.OK Then
                    ' The form's Record replaces value only on OK.
                    value = strForm.Record
                End If
                strForm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class

''' <summary>
''' Edits a PaginationSettings value through FormPaginationSettings. PaginationSettingEditor edits
''' the same type with FormSetPagination instead.
''' </summary>
Public Class LoadIndicatorEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
                ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 

                Dim strForm As New FormPaginationSettings
                ' value must be Nothing or a PaginationSettings, or DirectCast throws before the
                ' dialog is shown.
                strForm.LoadSetting = DirectCast(value, PaginationSettings)
                If service.ShowDialog(strForm) = System.Windows.Forms.DialogResult.OK Then
                    ' LoadSetting is read back only on OK; a cancelled dialog returns the incoming
                    ' value.
                    value = strForm.LoadSetting
                End If
                strForm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the order-by field selection through FormEditOrderByFields.
''' </summary>
Public Class OrderByFieldEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormEditOrderByFields
                ' Handed over as Object with no cast here, unlike the editors that use DirectCast.
                ofrm.SelecteFields = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    ' Only an OK result replaces value with the form's SelecteFields.
                    value = ofrm.SelecteFields
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class

''' <summary>
''' Edits an ImportCSVDataSettings value through FormImportDataSettings.
''' </summary>
Public Class ImportCSVDataSettingsEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
                ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 

                Dim ofrm As New FormImportDataSettings
                ' Only Nothing or an ImportCSVDataSettings passes DirectCast. Any other type
                ' throws InvalidCastException.
                ofrm.ImportDataSetting = DirectCast(value, ImportCSVDataSettings)
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    ' Read back only on OK.
                    value = ofrm.ImportDataSetting
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits an ExportSetting value through FormExportSettings.
''' </summary>
Public Class ExportSettingsEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
                ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 

                Dim ofrm As New FormExportSettings
                ' Only Nothing or an ExportSetting passes DirectCast. Any other type throws
                ' InvalidCastException.
                ofrm.Settings = DirectCast(value, ExportSetting)
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    ' On any result but OK, the incoming value is returned as it came.
                    value = ofrm.Settings
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits a SQL query string through FormQueryEditor.
''' </summary>
Public Class SqlEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim frmSql As New FormQueryEditor
                ' The form opens on the current query, so an edit starts from what the property
                ' already holds.
                frmSql.SqlQuery = value
                If service.ShowDialog(frmSql) = System.Windows.Forms.DialogResult.OK Then
                    ' The edited query replaces value only on OK.
                    value = frmSql.SqlQuery
                End If
                frmSql.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
Public Class IconPickerEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    ''' <summary>
    ''' The service is only tested for presence. The dialog itself is FormPickIcon.ShowDialog(), not
    ''' service.ShowDialog, and the current value is not passed to it.
    ''' </summary>
    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                If FormPickIcon.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' On OK, SelectedIcon becomes the new value. Any other result keeps the
                    ' incoming value.
                    value = FormPickIcon.SelectedIcon
                End If
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits chart datasets through EvvaNex.FormConfigureChart.
''' </summary>
Public Class ChartDataSetEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New EvvaNex.FormConfigureChart
                ' Handed over uncast and read back from the same property on OK.
                ofrm.Datasets = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.Datasets
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the client code list through FormClientEvents.
''' </summary>
Public Class ClientEventsEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]
        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 

                Dim ofrm As New FormClientEvents
                ' ClientsCodes is both input and output of the dialog.
                ofrm.ClientsCodes = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.ClientsCodes
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the group-by field selection through FormEditGroupByQuery.
''' </summary>
Public Class GroupByFieldEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormEditGroupByQuery
                ' Same SelecteFields in/out pattern as OrderByFieldEditor, but on a different
                ' form.
                ofrm.SelecteFields = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.SelecteFields
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class

''' <summary>
''' Edits the having-clause field selection through FormEditHavingFields.
''' </summary>
Public Class HavingFieldEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormEditHavingFields
                ' Passed in uncast and read back from the same property on OK.
                ofrm.SelecteFields = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.SelecteFields
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the list of joined tables through FormJoinTableModel.
''' </summary>
Public Class JoinTableEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormJoinTableModel
                ' JoinList carries the current joins into the form and the edited list back out on
                ' OK.
                ofrm.JoinList = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.JoinList
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the filter field selection through FormEditFilterFields.
''' </summary>
Public Class FilterFieldEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormEditFilterFields
                ' Passed in uncast and read back only on OK.
                ofrm.SelecteFields = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.SelecteFields
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the selected field list through FormQueryWizard.
''' </summary>
Public Class SelectedFieldEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then

                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormQueryWizard
                ' This form's property is SelectedFields, while the order-by, group-by, having and
                ' filter forms use SelecteFields.
                ofrm.SelectedFields = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.SelectedFields
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits the master/detail relation through FormMasterDetail.
''' </summary>
Public Class PageDetailRelationEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 
                Dim ofrm As New FormMasterDetail
                ' RecordDetail is both input and output of the dialog.
                ofrm.RecordDetail = value
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    value = ofrm.RecordDetail
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits code through the FormCodeEditor taken from FormHome.WinCodeEditor. EventJSEditor and
''' CustomHtmlEditor take their form from the same place.
''' </summary>
Public Class CustomCodeEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 
                Dim srcForm As FormCodeEditor = FormHome.WinCodeEditor

                ' The form object is not created here, so both EditorCode and the display name
                ' must be set before every show. Otherwise text from an earlier edit could appear.
                srcForm.EditorCode = value
                ' The form is titled with the label of the property that opened it.
                srcForm.EditorPropertyDisplayName = context.PropertyDescriptor.DisplayName

                ' Only OK copies EditorCode back. Cancel leaves the incoming value in place.
                If service.ShowDialog(srcForm) = System.Windows.Forms.DialogResult.OK Then
                    value = srcForm.EditorCode
                End If
            Else
                Return Nothing
            End If

        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
''' <summary>
''' Edits script code through the same FormHome.WinCodeEditor form as CustomCodeEditor.
''' </summary>
Public Class EventJSEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 
                Dim srcForm As FormCodeEditor = FormHome.WinCodeEditor

                ' Both properties are set on every call because the form object comes from
                ' FormHome, not from New.
                srcForm.EditorCode = value
                ' A fixed label, not the descriptor's display name. Every property using this
                ' editor shows "ClientEvents".
                srcForm.EditorPropertyDisplayName = "ClientEvents"

                ' EditorCode replaces value only on OK.
                If service.ShowDialog(srcForm) = System.Windows.Forms.DialogResult.OK Then
                    value = srcForm.EditorCode
                End If
            Else
                Return Nothing
            End If

        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class

''' <summary>
''' Edits HTML through the same FormHome.WinCodeEditor form as CustomCodeEditor.
''' </summary>
Public Class CustomHtmlEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 
                Dim srcForm As FormCodeEditor = FormHome.WinCodeEditor

                ' Set before each show, like the display name below, since the form object is
                ' shared rather than created here.
                srcForm.EditorCode = value
                srcForm.EditorPropertyDisplayName = context.PropertyDescriptor.DisplayName

                ' Only an OK result copies EditorCode back into value.
                If service.ShowDialog(srcForm) = System.Windows.Forms.DialogResult.OK Then
                    value = srcForm.EditorCode
                End If
            Else
                Return Nothing
            End If

        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle( _
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class

''' <summary>
''' Edits a PaginationSettings value through FormSetPagination. LoadIndicatorEditor edits the same
''' type with FormPaginationSettings.
''' </summary>
Public Class PaginationSettingEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' An IWindowsFormsEditorService object allows you 
    ' to display Windows Form editors in the designer. 
    Dim service As IWindowsFormsEditorService

    Public Overrides Function EditValue( _
                ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As [Object]) As [Object]

        ' Check to see if there is control instance  
        ' and a callable editor service. If so, display the modal 
        ' Windows Form editor. 
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso provider IsNot Nothing Then

            ' Access the UITypeEditor 
            ' through its IServiceProvider parameter. 
            service = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),
            IWindowsFormsEditorService)

            ' Check whether this editor enables display of the UI. 
            If service IsNot Nothing Then
                ' Display the Windows Form from the Designer. 

                Dim ofrm As New FormSetPagination
                ' value must be Nothing or a PaginationSettings, or DirectCast throws before the
                ' dialog opens.
                ofrm.SetValue = DirectCast(value, PaginationSettings)
                If service.ShowDialog(ofrm) = System.Windows.Forms.DialogResult.OK Then
                    ' SetValue is read back only on OK.
                    value = ofrm.SetValue
                End If
                ofrm.Dispose()
            Else
                Return Nothing
            End If
        End If

        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a  
    ' form-based (modal) dialog, drop down dialog,  
    ' or no UI outside of the properties window. 
    Public Overrides Function GetEditStyle(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.Drawing.Design.UITypeEditorEditStyle

        ' Modal only when the context carries an Instance; otherwise the base editor's style,
        ' None, applies.
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
