' Stand-in for Windows' Shutdown.exe and Net.exe; this one file builds both programs (stubs/Shutdown, stubs/Net).
' WoLEX starts Shutdown.exe from Core.Actions.ExecuteShutdownCmd through the "Tool-Shutdown" location with the
' filled-in Advanced.ShutdownCommand, and Net.exe from Core.Actions.SendMessage through the "Tool-NetCmd" location
' as "SEND <ip> <message>". Neither shuts down nor sends anything: each only takes the command it is given and
' records it, one line per call, in <program name>.log beside the program (and on standard output).

Module CommandRecorder

    Function Main(args As String()) As Integer
        Dim line As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}", Date.Now, String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a))))
        Console.WriteLine(line)
        Dim program = IO.Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, program & ".log"), line & Environment.NewLine)
        Return 0
    End Function

End Module
