''' <summary>
''' Six string converters supply fixed pick lists to a property editor that uses
''' System.ComponentModel type descriptors, such as a property grid. Each class answers the same
''' three questions: whether a list exists, what its entries are, and whether input must match one
''' of them. All of them report that a list exists and ignore the context argument, so a class
''' offers the same list for every property and object it is attached to. All but
''' LoadIndicatorTypeList also accept typed values that are not in their list. No state is shared
''' between the classes or between calls.
''' </summary>
Public Class RecordFormatList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        ' Returning True makes the editor show a drop-down for any property using this converter.
        Return True
    End Function

    Public Overrides Function GetStandardValues(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.ComponentModel.TypeConverter.StandardValuesCollection


        ' A new collection is built on every call, and the array order is the order the editor
        ' shows. The first entry is an empty string, so a blank choice sits at the top of the
        ' list. The parameterised entries such as str_truncate(50,'...') are only preset examples
        ' of their arguments.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(
            New String() {"", "--human_date--", "--human_time--", "--human_datetime--", "--format_date('Y-m-d H:i:s')--", "--relative_date--",
                          "--to_currency('en-US')--", "--ucwords--", "--ucfirst--", "--strtolower--", "--strtoupper--", "--str_truncate(50,'...')--",
                          "--approximate(2)--", "--to_number--", "--number_to_words('en')--"})

    End Function

    Public Overrides Function GetStandardValuesExclusive(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As Boolean

        ' False keeps the list advisory, so a user can type another argument, for example
        ' --str_truncate(30,'...')--, and the value is kept as typed.
        Return False
    End Function
End Class

Public Class EditFieldControlTypeList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True
    End Function

    Public Overrides Function GetStandardValues(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.ComponentModel.TypeConverter.StandardValuesCollection

        ' This list has no empty entry, so "--FromEditPage--" is the first choice offered.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(
            New String() {"--FromEditPage--", "text", "select", "selectize", "checklist", "radiolist", "range", "combodate",
                          "date", "datetime", "time", "number", "email"})

    End Function

    Public Overrides Function GetStandardValuesExclusive(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As Boolean

        ' Non-exclusive, so a control type not in this array can still be typed in.
        Return False
    End Function
End Class

Public Class WrapperClassListConverter
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True
    End Function

    Public Overrides Function GetStandardValues(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.ComponentModel.TypeConverter.StandardValuesCollection


        ' As in RecordFormatList, the empty string comes first so the blank choice leads the list.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(
            New String() {"", "card", "bg-light", "bg-primary", "bg-secondary", "bg-info", "bg-warning", "bg-danger", "bg-success", "bg-white", "bg-dark",
                          "text-dark", "text-white"})

    End Function

    Public Overrides Function GetStandardValuesExclusive(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As Boolean

        ' Returning False lets a typed value not in the list through unchanged, for example two
        ' names separated by a space.
        Return False
    End Function
End Class

Public Class SectionRowClassList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True
    End Function

    Public Overrides Function GetStandardValues(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.ComponentModel.TypeConverter.StandardValuesCollection

        ' The entries are offered in the order written, starting with the empty string.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(
            New String() {"", "no-gutters", "sm-gutters", "md-gutters", "lg-gutters", "justify-content-start", "justify-content-center",
                          "justify-content-end", "justify-content-around", "justify-content-between", "mx-auto", "my-auto", "align-items-start",
                          "align-items-center", "align-items-end"})

    End Function

    Public Overrides Function GetStandardValuesExclusive(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As Boolean

        Return False
    End Function
End Class

Public Class LoadIndicatorTypeList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True
    End Function

    Public Overrides Function GetStandardValues(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.ComponentModel.TypeConverter.StandardValuesCollection

        ' There is no empty string here, so with the exclusive setting below a blank value is not
        ' one of the offered choices.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(
            New String() {"pulse-loader", "grid-loader", "clip-loader", "rise-loader", "beat-loader", "sync-loader",
                          "rotate-loader", "fade-loader", "pacman-loader", "square-loader", "scale-loader", "skew-loader",
                          "moon-loader", "ring-loader", "bounce-loader", "dot-loader"})

    End Function

    Public Overrides Function GetStandardValuesExclusive(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As Boolean

        ' This is the only converter in the file that returns True, so the editor limits this
        ' property to the sixteen names listed above.
        Return True
    End Function
End Class

Public Class CssFontSizeList
    Inherits System.ComponentModel.StringConverter

    Public Overrides Function GetStandardValuesSupported(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True
    End Function

    Public Overrides Function GetStandardValues(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As System.ComponentModel.TypeConverter.StandardValuesCollection

        ' The sizes run in ascending order from 10px to 70px, and every entry includes its px
        ' unit.
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(
            New String() {"10px", "15px", "18px", "20px", "25px", "28px", "30px", "36px",
                          "40px", "48px", "50px", "60px", "70px"})

    End Function

    Public Overrides Function GetStandardValuesExclusive(
    ByVal context As System.ComponentModel.ITypeDescriptorContext) _
    As Boolean

        ' False lets a size between the listed steps, such as 22px, be typed directly.
        Return False
    End Function
End Class
