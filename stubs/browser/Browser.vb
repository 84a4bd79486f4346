' Stand-in for a web browser, which is not available here. Started as chrome, firefox, iexplore or
' xdg-open, it adds the address it is given to opened.txt beside it ("name address"), then fetches
' it and prints the status and the page title; a folder or file is listed instead.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Module Browser
    Function Main(args As String()) As Integer
        ' The launcher script passes the name it was started under first.
        If args.Length < 2 Then Return 0
        Dim self = args(0)
        Dim address = String.Join(" ", args.Skip(1))
        If address.StartsWith("microsoft-edge:") Then address = address.Substring("microsoft-edge:".Length)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "opened.txt"), self & " " & address & Environment.NewLine)
        If Directory.Exists(address) Then
            For Each entry In Directory.GetFileSystemEntries(address)
                Console.WriteLine(entry)
            Next
            Return 0
        End If
        Try
            Using client As New WebClient()
                Dim page = client.DownloadString(address)
                Console.WriteLine("200 " & Regex.Match(page, "<title>(.*?)</title>", RegexOptions.Singleline).Groups(1).Value.Trim)
            End Using
        Catch ex As WebException
            Console.WriteLine(ex.Message)
            Return 1
        End Try
        Return 0
    End Function
End Module
