' Stand-in for Windows' Net.exe, started by WoLEX's Core.Actions.SendMessage through the "Tool-NetCmd"
' location as "SEND <ip> <message>". It sends nothing: it only takes the command it is given and records it,
' one line per call, in Net.log beside this program (and on standard output).

Module Net

    Function Main(args As String()) As Integer
        Dim line As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}", Date.Now, String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a))))
        Console.WriteLine(line)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Net.log"), line & Environment.NewLine)
        Return 0
    End Function

End Module
