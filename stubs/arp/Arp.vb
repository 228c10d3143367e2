' Stand-in for Windows' arp.exe, started by WoLEX's Auto Discovery (Forms/AutoDiscovery.vb) as "arp.exe -a".
' It prints this machine's neighbour table (/proc/net/arp, the kernel's ARP cache) in the layout of Windows'
' "arp -a": an "Interface: <address> --- 0x<index>" line per interface, a header line and one row per entry,
' with CR LF line ends. Debian's own arp prints another layout that the program's keywords cannot parse.

Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Module Arp

    Function Main(args As String()) As Integer
        Console.Out.NewLine = vbCrLf
        If Not args.Any(Function(a) a = "-a" OrElse a = "/a" OrElse a = "-g") Then
            Console.WriteLine("Usage: arp -a")
            Return 1
        End If

        ' Rows of /proc/net/arp: IP address, HW type, Flags, HW address, Mask, Device.
        Dim rows = IO.File.ReadAllLines("/proc/net/arp").Skip(1).
            Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).
            Where(Function(c) c.Length >= 6).ToList()
        If rows.Count = 0 Then
            Console.WriteLine("No ARP Entries Found.")
            Return 0
        End If

        Dim nics = NetworkInterface.GetAllNetworkInterfaces()
        For Each device In rows.Select(Function(c) c(5)).Distinct()
            Dim nic = nics.FirstOrDefault(Function(n) n.Name = device)
            Dim address As String = "0.0.0.0", index As Integer
            If nic IsNot Nothing Then
                Dim ip = nic.GetIPProperties().UnicastAddresses.FirstOrDefault(Function(u) u.Address.AddressFamily = AddressFamily.InterNetwork)
                If ip IsNot Nothing Then address = ip.Address.ToString()
                Try
                    index = nic.GetIPProperties().GetIPv4Properties().Index
                Catch
                End Try
            End If
            Console.WriteLine()
            Console.WriteLine("Interface: {0} --- 0x{1:x}", address, index)
            Console.WriteLine("  Internet Address      Physical Address      Type")
            For Each c In rows.Where(Function(r) r(5) = device)
                ' Flags: 0x2 complete, 0x4 permanent (Windows calls those static).
                Dim flags = Convert.ToInt32(c(2), 16)
                Dim type = If((flags And 4) <> 0, "static", If((flags And 2) <> 0, "dynamic", "invalid"))
                Console.WriteLine("  {0,-22}{1,-22}{2}", c(0), c(3).Replace(":"c, "-"c).ToLowerInvariant(), type)
            Next
        Next
        Return 0
    End Function

End Module
