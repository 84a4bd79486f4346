' Holds a menu's display settings and the paths to its template files; SetMenu derives the file
' paths and DirName from one folder name.
Imports Newtonsoft.Json
Imports System.IO

<Serializable()>
Public Class MenuStyle

    Public Sub SetMenu(dir As String)
        Try


            ' For dir "top" this gives SystemComponentDirectory\systemtemplates\menustyles\top,
            ' holding html.php, css.css and js.js. The files are not checked for existence.
            Dim sdir = Path.Combine(FormHome.SystemComponentDirectory, "systemtemplates\menustyles\" & dir)
            Html = Path.Combine(sdir, "html.php")
            Css = Path.Combine(sdir, "css.css")
            Js = Path.Combine(sdir, "js.js")
            DirName = dir

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Property SubMenuStyle As String = "Dropdown"
    Public Property SideNavBgColor As String = "bg-primary"
    Public Property SideNavTextLight As Boolean = True
    Public Property SideNavPosition As String = "Left"
    Public Property AccordionBehavior As Boolean = True
    Public Property DirName As String = ""
    Public Property Html As String = ""
    Public Property Css As String = ""
    Public Property Js As String = ""
End Class
