' Supplies property-grid helpers for designer objects. There are two UITypeEditors: one picks an
' image file through a modal open-file dialog, and one edits a list of ExportHiddenField entries
' as a drop-down of check boxes. There are also three StringConverters that offer suggested text
' values for a property while still letting the user type anything else.
' FormControlDefaultValueBind builds its list from FormHome's active page. It adds user tokens,
' master-form field tokens and a parent record token when that page has a master form.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports System.Windows.Forms.Design

Friend Class FilteredImageFileNameEditor
	Inherits UITypeEditor

	'Plain old File Open Dialog
	Private ofd As OpenFileDialog = New OpenFileDialog()

	''' <summary>
	''' Modal makes the grid show an ellipsis button that calls EditValue.
	''' </summary>
	Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
		Return UITypeEditorEditStyle.Modal
	End Function

	Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

		Dim ofd = New OpenFileDialog()
		' A value of Nothing becomes an empty file name.
		ofd.FileName = Convert.ToString(value)
		ofd.Filter = "Image Files(*.ICO;*.JPG;*.GIF;*.SVG;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG;*.SVG;*.JPEG;*.ICO"
		' If the user cancels, the base UITypeEditor.EditValue returns the incoming value, so the
		' property keeps its old path.
		If ofd.ShowDialog() = DialogResult.OK Then
			Return ofd.FileName
		End If

		Return MyBase.EditValue(context, provider, value)
	End Function
End Class

''' <summary>
''' Shows a list of ExportHiddenField in a resizable drop-down, where each check box stands for that
''' field's Hidden flag.
''' </summary>
Public Class CheckedListBoxUITypeEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' One CheckedListBox per editor instance is reused for every edit, so EditValue clears its
    ''' items before filling it again.
    ''' </summary>
    Public WithEvents cbx As New CheckedListBox
    Dim es As IWindowsFormsEditorService

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function

    Public Overrides ReadOnly Property IsDropDownResizable() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        ' Without the editor service no drop-down is shown, but the list below is still built from
        ' whatever items cbx already holds.
        es = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If es IsNot Nothing Then
            cbx.Items.Clear()
            cbx.CheckOnClick = True
            ' The value must be enumerable, and each element is cast to ExportHiddenField. For
            ' example, fields A (Hidden True) and B (Hidden False) show as A checked and B
            ' unchecked.
            For Each tr As ExportHiddenField In value
                cbx.Items.Add(tr.Field, tr.Hidden)
            Next
            ' DropDownControl does not return until the drop-down closes, so the loop below reads
            ' the user's final check states.
            es.DropDownControl(cbx)
        End If
        ' A new list is built rather than changing the one passed in. In the example above, if the
        ' user ticks B the result is A True, B True.
        Dim newlist = New List(Of ExportHiddenField)
        With cbx
            For item As Int32 = 0 To .Items.Count - 1
                Dim itemstring As String = .Items(item)
                Dim itemchecked As Boolean = .GetItemChecked(item)
                newlist.Add(New ExportHiddenField(itemstring, itemchecked))
            Next
        End With
        Return newlist
    End Function

    Private Sub cbx_Leave(sender As Object, e As EventArgs) Handles cbx.Leave
        With cbx
            For item As Int32 = 0 To .Items.Count - 1
                Dim itemstring As String = .Items(item).ToString
                Dim itemchecked As String = .GetItemChecked(item).ToString
                Dim itemvalue As String = .Items(item).ToString
            Next
        End With
    End Sub
End Class

''' <summary>
''' StringConverter that offers date and time tokens as suggestions for a default value.
''' </summary>
Public Class FormControlDefaultValueBindDateOnly
    Inherits StringConverter

    ''' <summary>
    ''' Returning False lets the user type text that is not in the list.
    ''' </summary>
    Overrides Function GetStandardValuesExclusive(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

    Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim items = New List(Of String) From {
            "--date_now()--",
            "--datetime_now()--",
            "--date('Y-m-d', strtotime('-1day'))--",
            "--date('Y-m-d', strtotime('+3day'))--",
            "--time_now()--",
            "--format_date('Y-m-d H:i:s')--"
        }
        Return New StandardValuesCollection(items)
    End Function
End Class

''' <summary>
''' Offers date format strings as suggestions. Like the converter above, it does not limit the value
''' to this list.
''' </summary>
Public Class DatePickerFormatList
    Inherits StringConverter

    Overrides Function GetStandardValuesExclusive(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

    Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim items = New List(Of String) From {
            "F j, Y - H:i",
            "H:i:S",
            "F j, Y",
            "Y-m-d",
            "Y-m-d H:i:s"
        }
        Return New StandardValuesCollection(items)
    End Function
End Class

''' <summary>
''' The suggested default values change with FormHome.ActActionPage, so the list is rebuilt each
''' time the grid asks for it.
''' </summary>
Public Class FormControlDefaultValueBind
    Inherits StringConverter

    Overrides Function GetStandardValuesExclusive(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

    Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' Include the blank item with our list of values
        Dim items = New List(Of String) From {
            "",
            "[Select From Database]",
            "--datetime_now()--",
            "--time_now()--",
            "--date_now()--",
            "--random_str()--",
            "--random_num(10)--",
            "--random_chars(12)--",
            "--random_color()--"
        }
        Dim otherpage As ActionPage
        ' The extra tokens are added only when the active page names a master form.
        If FormHome.ActActionPage.AddPageProperty.MasterForm <> "" Then
            ' Both conditions are checked because VB's And does not short-circuit. Inserting each
            ' token at index 2 reverses the order, so after the blank and "[Select From Database]"
            ' entries the list reads USER_NAME, USER_ID, USER_EMAIL, USER_ROLE, USER_PHOTO.
            If FormHome.LoginRegistrationConfig.isConfigured And FormHome.ActActionPage.Type.ToLower = "add" Then
                items.Insert(2, "--USER_PHOTO--")
                items.Insert(2, "--USER_ROLE--")
                items.Insert(2, "--USER_EMAIL--")
                items.Insert(2, "--USER_ID--")
                items.Insert(2, "--USER_NAME--")
            End If
            ' If no page matches the master form link, no field tokens or parent token are added,
            ' though any user tokens stay.
            otherpage = FormHome.GetActionPageByLink(FormHome.ActActionPage.AddPageProperty.MasterForm)
            If otherpage IsNot Nothing Then
                For Each f In otherpage.FormFields
                    ' Each qualifying field is also inserted at index 2, so fields a then b end up
                    ' as b's token then a's token, ahead of the user tokens.
                    If f.AddPage And f.FormTag <> "None" Then
                        items.Insert(2, $"--$modeldata['{f.FieldName}']--")
                    End If
                Next
                ' Index 1 puts this token just after the blank entry and pushes "[Select From
                ' Database]" down to index 2.
                items.Insert(1, "--PARENT_RECORD_ID--")
            End If
        End If
        Return New StandardValuesCollection(items)
    End Function
End Class
