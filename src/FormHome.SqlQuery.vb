' Stores SQL text with its parameter list for a form, beside a tree-view item record for native
' interop. GetQueryable reduces the stored text to a bare statement, while ToString gives a quoted
' form with an optional array(...) of parameters.
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports FastColoredTextBoxNS
Imports MySql.Data.MySqlClient
Imports Npgsql
Imports System.Data.SQLite
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices


Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sequential layout keeps the fields in declared order to match the native tree-view item
    ''' record.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential)>
    Structure TVITEM
        Dim mask As Integer
        Public hItem As IntPtr
        Dim state As Integer
        Dim stateMask As Integer
        <MarshalAs(UnmanagedType.LPTStr)>
        Dim lpszText As String
        Dim cchTextMax As Integer
        Dim iImage As Integer
        Dim iSelectedImage As Integer
        Dim cChildren As Integer
        Dim lParam As IntPtr
    End Structure
End Class


<Serializable>
Public Class SqlQuery
    Public Sub New(ByVal SqlText As String, Optional QueryParams As String = "")
        Me.Text = SqlText
        Me.Params = QueryParams
    End Sub
    Public Property Text As String = ""
    Public Property Params As String = ""
    Public Function GetQueryable() As String
        Dim q As String = Me.Text.Trim
        If q.Contains("$sqltext") Then
            ' Spaces become hyphens only for the search, so indexes still match q; for x $sqltext
            ' "select a from t" the slice select a from t is kept.
            Dim beginIndex As Integer = q.ToLower.Replace(" ", "-").IndexOf("""select-")
            Dim endIndex As Integer = If(beginIndex < 0, -1, q.IndexOf("""", beginIndex + 1))
            If endIndex > beginIndex Then q = q.Substring(beginIndex + 1, endIndex - beginIndex - 1)
        End If

        If q.StartsWith("""") And q.EndsWith("""") Then
            q = q.Trim(""""c)
        End If
        ' Every ?, including any inside string literals, becomes null.
        q = q.Replace("?", "null")
        ' Without its own " limit ", a SQLite or MySQL query gets LIMIT 0,0 and returns no rows.
        If Not q.ToLower.Contains(" limit ") And (FormHome.SystemConfig.DatabaseType = DBType.SQLITE Or FormHome.SystemConfig.DatabaseType = DBType.MYSQL Or FormHome.SystemConfig.DatabaseType = DBType.MYSQL) Then
            q = q & " LIMIT 0,0"
        End If
        Return q
    End Function
    Public Overrides Function ToString() As String
        If Text.Contains("$sqltext") Then
            Return Text
        End If
        ' Wrapping happens only when the text neither starts nor ends with a quote, and it is
        ' stored back into Text.
        If Not Me.Text.Trim.StartsWith("""") And Not Me.Text.Trim.EndsWith("""") Then
            Me.Text = """" & Me.Text & """"
        End If
        If Me.Params = "" Then
            Return Me.Text
        Else
            Return Me.Text & " , array(" & Me.Params & ")"
        End If
    End Function
End Class
