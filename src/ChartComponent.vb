' Defines the design-time settings for a chart and its datasets, which are edited in a property
' grid through the editor and converter attributes. Assigning a dataset's SQL query runs that
' query against the selected database. It then fills the shared ListboxEditor.dsource with the
' result's column names and picks label and value fields from the first two columns. Color
' properties accept either a literal string or the "ChooseColor..." entry, which opens a color
' dialog and stores an rgba string. ChartComponent groups a chart type, titles, axis labels and a
' list of datasets, and derives a lowercase name from the type and title.
Imports System.ComponentModel

<Serializable>
Public Class ChartDataset

    ''' <summary>
    ''' Only Title is set here; every other property keeps its declared default.
    ''' </summary>
    Sub New(mtitle As String)
        Title = mtitle
    End Sub

    <Description("The Label Of the Dataset")>
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <Browsable(True)>
    Public Property Title As String

    <Editor(GetType(SqlEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <DisplayName("Data Source")>
    <Description("The datasource Of the dataset Set SQL Statement To fetch data from database")>
    <Browsable(True)>
    Public Property SqlQuery As String
        Set(value As String)
            ' The text is stored before SetDatasetFieldsKeys runs, because that method reads
            ' SqlQuery back. Each assignment therefore reruns the query against the database.
            __sqltext = value
            SetDatasetFieldsKeys()
        End Set
        Get
            Return __sqltext
        End Get
    End Property


    <TypeConverter(GetType(DatasetChartType))>
    <Description("Chart type")>
    <Browsable(True)>
    Public Property ChartType As String = ""

    <Category("Data Source")>
    <Editor(GetType(ListboxEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <Description("Chart Datasource Label Key Field Name")>
    Public Property LabelField As String

    <Category("Data Source")>
    <Editor(GetType(ListboxEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <Description("Chart Datasource Value Key Field Name")>
    Public Property ValueField As String

    <TypeConverter(GetType(ColorListConverter))>
    <Description("The Background Color ")>
    <Browsable(True)>
    Public Property BackgroundColor As String
        Set(value As String)
            ' Cancelling the dialog leaves the previous color in place. Picking pure red stores
            ' "rgba(255 , 0 , 0, 0.5)", so background colors always get alpha 0.5.
            If value = "ChooseColor..." Then
                Dim CD = New ColorDialog
                If CD.ShowDialog = DialogResult.OK Then
                    Dim UserColor = CD.Color
                    Dim sectedcolor = String.Format("rgba({0} , {1} , {2}, {3})", UserColor.R.ToString, UserColor.G.ToString, UserColor.B.ToString, "0.5").ToString
                    __backgroundcolor = sectedcolor
                End If
            Else
                __backgroundcolor = value
            End If
        End Set
        Get
            Return __backgroundcolor
        End Get
    End Property


    <TypeConverter(GetType(ColorListConverter))> <Description("The Border Color ")>
    <Browsable(True)>
    Public Property BorderColor As String
        Set(value As String)
            If value = "ChooseColor..." Then
                Dim CD = New ColorDialog
                If CD.ShowDialog = DialogResult.OK Then
                    Dim UserColor = CD.Color
                    ' Same sentinel handling as BackgroundColor, but border colors get alpha 0.7.
                    Dim sectedcolor = String.Format("rgba({0} , {1} , {2}, {3})", UserColor.R.ToString, UserColor.G.ToString, UserColor.B.ToString, "0.7").ToString
                    __bordercolor = sectedcolor
                End If
            Else
                __bordercolor = value
            End If
        End Set
        Get
            Return __bordercolor
        End Get
    End Property

    <Browsable(True)>
    Public Property BorderWidth As Integer = 3
    <TypeConverter(GetType(ColorListConverter))>
    <Description("The Point Background Color")>
    <Browsable(True)>
    Public Property PointBackgroundColor As String
        Set(value As String)
            If value = "ChooseColor..." Then
                Dim CD = New ColorDialog
                If CD.ShowDialog = DialogResult.OK Then
                    Dim UserColor = CD.Color
                    ' Same sentinel handling again, with alpha 0.6 for point backgrounds.
                    Dim sectedcolor = String.Format("rgba({0} , {1} , {2}, {3})", UserColor.R.ToString, UserColor.G.ToString, UserColor.B.ToString, "0.6").ToString
                    __pointbackgroundcolor = sectedcolor
                End If
            Else
                __pointbackgroundcolor = value
            End If
        End Set
        Get
            Return __pointbackgroundcolor
        End Get
    End Property

    <Browsable(True)>
    Public Property PointRadius As Integer = 5

    <Browsable(True)>
    Public Property PointBorderWidth As Integer = 1


    <Browsable(True)>
    <TypeConverter(GetType(ChartPointStyle))>
    Public Property PointStyle As String = "circle"

    <Browsable(True)>
    Public Property LineTension As Single = 0.1F

    <Browsable(True)>
    Public Property SteppedLine As Boolean = False

    ''' <summary>
    ''' These backing fields hold plain strings and are written only by the setters above; defaults
    ''' are keywords rather than rgba values.
    ''' </summary>
    Private __backgroundcolor As String = "RandomSingleColor"
    Private __pointbackgroundcolor As String = "Inherit"
    Private __bordercolor As String = "Default"
    Private __sqltext As String = ""
    Private Sub SetDatasetFieldsKeys()
        Try
            ' An empty query skips all work, leaving the column list and both field names as they
            ' were.
            If Not SqlQuery = "" Then
                Dim query As String = FormHome.ParseSqlQuery(SqlQuery).GetQueryable
                If FormHome.IsSqlQuery(query) Then
                    Dim db = FormHome.GetSelectedDatabase
                    db.Connect()
                    Try
                    Dim rs = db.ExecuteReader(query)
                    ' dsource is reached through the ListboxEditor type rather than an instance,
                    ' so it is shared. It is cleared and refilled with the result's column names
                    ' in column order, and those names are what the LabelField and ValueField
                    ' editors offer.
                    ListboxEditor.dsource.Clear()
                    For i = 0 To rs.FieldCount - 1
                        ListboxEditor.dsource.Add(rs.GetName(i))
                    Next
                    Dim chart As ChartComponent = CType(FormHome.ActiveComp.Component, ChartComponent)
                    ' The fields are reassigned only when LabelField is empty or matches neither
                    ' of the first two columns. Because VB's Or does not short-circuit, dsource(1)
                    ' is always read. A one-column result therefore raises an exception, which is
                    ' reported by the message box below.
                    If LabelField = "" Or ((Not LabelField = ListboxEditor.dsource(0)) And (Not LabelField = ListboxEditor.dsource(1))) Then
                        Dim f0 As String = ListboxEditor.dsource(0)
                        Dim f1 As String = ListboxEditor.dsource(1)
                        ' The matching is case-sensitive. A column whose name contains an
                        ' aggregate word becomes the value field. For columns "region" and
                        ' "sum_sales", f1 matches, so region is the label and sum_sales is the
                        ' value. When neither matches, the second column becomes the label and the
                        ' first becomes the value.
                        If f0.Contains("sum") Or f0.Contains("avg") Or f0.Contains("count") Or f0.Contains("min") Or f0.Contains("max") Then
                            LabelField = f1
                            ValueField = f0
                        ElseIf f1.Contains("sum") Or f1.Contains("avg") Or f1.Contains("count") Or f1.Contains("min") Or f1.Contains("max") Then
                            LabelField = f0
                            ValueField = f1
                        Else
                            LabelField = f1
                            ValueField = f0
                        End If
                    End If

                    Finally
                        ' The connection is closed whether reading succeeds or fails.
                        db.Close()
                    End Try
                End If
            End If
        Catch ex As Exception
            ' Parse, connection and read errors are all shown here and swallowed. SqlQuery keeps
            ' the new text even though the fields were not updated.
            MsgBox("Cannot Parse The SQL Statement. Error : " & (ex.Message))
        End Try

    End Sub

End Class
<Serializable>
Public Class ChartDatasetMain
End Class
<Serializable>
Public Class ChartDatasetLine
End Class

<Serializable>
Public Class ChartComponent

    <TypeConverter(GetType(ChartTypeList))>
    <Category("01. Chart Data")>
    Public Property Type As String
    <Category("01. Chart Data")>
    <Editor(GetType(ChartDataSetEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property DataSet As New List(Of ChartDataset)

    <Category("02. Chart Design")>
    <Description("The Title Of The Chart")>
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Title As String

    <Category("02. Chart Design")>
    <Description("Chart Description Information")>
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Description As String

    <Browsable(False)>
    Public ReadOnly Property ChartName() As String
        Get
            ' The name is recomputed on every read from the sanitized Type and the _Title backing
            ' field, joined by an underscore and lowercased. It is hidden from the grid because it
            ' cannot be edited.
            Return (SanitizeStringVariable(Type, "") & "_" & SanitizeStringVariable(_Title, "")).ToLower
        End Get
    End Property

    <Category("02. Chart Design")>
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property YAxisLabel As String = ""

    <Category("02. Chart Design")>
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property XAxisLabel As String = ""

    <Category("02. Chart Design")>
    <Description("The Css Class use To wrap the page.
You can Combine Multiple classes Example card bg-primary text-white")>
    <TypeConverter(GetType(WrapperClassListConverter))>
    Public Property WrapperClass As String = "card card-body"


    ''' <summary>
    ''' Type defaults to "Bar Chart" when the caller omits it.
    ''' </summary>
    Public Sub New(mtitle As String, Optional mtype As String = "Bar Chart")
        Title = mtitle
        Type = mtype
    End Sub
End Class
