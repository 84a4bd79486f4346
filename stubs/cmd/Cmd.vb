' Stand-in for Windows' cmd.exe, which is not available here. It runs the command line given after
' /C or /K: commands joined by "&" run one after another ("&&" stops at the first that fails), "cd"
' changes the folder of the commands that follow, and any other command is started as a program
' with this console. With /K it then goes on with the command lines read from its input, as cmd does.
Imports System.Diagnostics
Imports System.IO

Module Cmd
    Function Main(args As String()) As Integer
        Dim start = Array.FindIndex(args, Function(a) a.ToUpper = "/C" Or a.ToUpper = "/K")
        If start < 0 Then Return 0
        Dim code = RunLine(args.Skip(start + 1).ToList)
        If args(start).ToUpper = "/K" Then
            Dim line = Console.ReadLine()
            While line IsNot Nothing
                code = RunLine(line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).ToList)
                line = Console.ReadLine()
            End While
        End If
        Return code
    End Function

    Function RunLine(words As List(Of String)) As Integer
        Dim code = 0
        Dim command As New List(Of String)
        For Each w In words.Concat({"&"})
            If w = "&" Or w = "&&" Then
                If command.Count > 0 Then code = RunCommand(command)
                command.Clear()
                If w = "&&" And code <> 0 Then Return code
            Else
                command.Add(w)
            End If
        Next
        Return code
    End Function

    Function RunCommand(command As List(Of String)) As Integer
        If command(0).ToLower = "cd" Then
            Dim dir = command.Skip(1).Where(Function(a) a.ToLower <> "/d").FirstOrDefault
            If dir IsNot Nothing Then Directory.SetCurrentDirectory(dir.Trim(""""c))
            Return 0
        End If
        Dim info As New ProcessStartInfo(command(0), String.Join(" ", command.Skip(1).Select(Function(a) If(a.Contains(" "), """" & a & """", a))))
        info.UseShellExecute = False
        info.WorkingDirectory = Directory.GetCurrentDirectory
        Try
            Using p = Process.Start(info)
                p.WaitForExit()
                Return p.ExitCode
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("'" & command(0) & "' is not recognized as a command: " & ex.Message)
            Return 1
        End Try
    End Function
End Module
