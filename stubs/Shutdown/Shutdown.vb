' Stand-in for Windows' Shutdown.exe, started by WoLEX's Core.Actions.ExecuteShutdownCmd through the
' "Tool-Shutdown" location with the filled-in Advanced.ShutdownCommand. It shuts nothing down: it only takes
' the command it is given and records it, one line per call, in Shutdown.log beside this program (and on
' standard output).

Module Shutdown

    Function Main(args As String()) As Integer
        Dim line As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}", Date.Now, String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a))))
        Console.WriteLine(line)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Shutdown.log"), line & Environment.NewLine)
        Return 0
    End Function

End Module
