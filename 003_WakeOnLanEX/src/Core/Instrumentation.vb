' Holds the shared pool of instruments, the WMI readings shown for devices, and keeps it in a JSON
' file among the application's data locations. Load reads that file and, when that yields Nothing
' or a pool older than poolVersion, replaces it with the defaults and saves them at once. Save
' writes Pool as indented JSON to the same file and needs Pool set, so it follows Load, or
' Initialize with the feature on.
Imports FW.ExtensionMethods

Namespace Core
<System.Xml.Serialization.XmlType("WoLEX.Core.Instrumentation")>
Friend Class Instrumentation

#Region "Variables: General"
    Friend Shared Pool As Types.InstrumentPool
    Private Shared ReadOnly poolVersion As New Version(0, 2, 0, 0)
#End Region

#Region "Variables: Instruments"
    Friend Shared CounterCategories As New List(Of Types.Instrumentation.PerfCounterCategory)
#End Region


#Region "Instruments"
#Region "Public (Shared) Functions: General"
    Friend Shared Sub Initialize()
        ' With the feature off, Pool is left as it was; Load assigns Pool regardless of this flag.
        If (Common.Features.AdvancedInstrumentation) Then
            Pool = New Types.InstrumentPool()
        End If
    End Sub

    Friend Shared Sub Load()
        ' Load the pool.
        Pool = FW.IO.File.Serializer.LoadJson(Of Types.InstrumentPool)(Startup.App.Locations.File.Custom("AppData-Instruments"), FW.IO.File.Serializer.SerializerOptions.None)

        ' Check if the pool and its version are valid otherwise regenerate.
        If Pool Is Nothing OrElse Pool.Version < poolVersion Then
            ' The defaults replace the loaded pool entirely, so instruments held in an older file
            ' are dropped; CreateDefaults needs this new pool first because it adds to Pool.List.
            Pool = New Types.InstrumentPool("Default Pool", poolVersion, Startup.AppReleaseDate, "The default Instruments list.")
            CreateDefaults()
            Save()
        End If
    End Sub

    Friend Shared Sub Save()
        Pool.SaveAsJson(Startup.App.Locations.File.Custom("AppData-Instruments"), FW.IO.File.Serializer.SerializerOptions.Indented)
    End Sub
#End Region

#Region "Private (Shared) Functions: Instruments"
    ''' <summary>
    ''' The side panel's readings, each the property of the WMI class it is read from. The Guids are
    ''' fixed, as devices keep the ones they show.
    ''' </summary>
    Private Shared Sub CreateDefaults()
        With Pool.List
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("System", "Uptime", "E0B42A3A-E25F-4562-8ADA-987E291D3973", "Seconds since the device started.", "Win32_PerfFormattedData_PerfOS_System", "SystemUptime"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("System", "Processes", "9F65C9AA-A839-4881-ABDC-DEB2628CB3B1", "Processes running on the device.", "Win32_PerfFormattedData_PerfOS_System", "Processes"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("I/O", "Read I/O", "5FA398E9-3147-413B-9354-B6848477D8C7", "Bytes read from files per second.", "Win32_PerfFormattedData_PerfOS_System", "FileReadBytesPerSec"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("I/O", "Write I/O", "2DCE759D-BCB2-46B5-A3B8-42443C48A605", "Bytes written to files per second.", "Win32_PerfFormattedData_PerfOS_System", "FileWriteBytesPerSec"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("CPU", "Frequency", "56971821-216D-4EAB-A792-517244DD37EA", "Processor clock in MHz.", "Win32_PerfFormattedData_Counters_ProcessorInformation", "ProcessorFrequency"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("CPU", "Usage", "5B7316A4-E73F-405F-897F-AB67361B3960", "Processor time in use, in percent.", "Win32_PerfFormattedData_Counters_ProcessorInformation", "PercentProcessorTime"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("Network", "Bytes Received", "824EA9EC-EFDE-4F7D-9EB4-20FF611460EF", "Bytes received per second by the network interface.", "Win32_PerfFormattedData_Tcpip_NetworkInterface", "BytesReceivedPersec"))
            .Add(New Types.DeviceClasses.ExtendedInstrumentation.Instrument("Network", "Bytes Sent", "AE826FCC-14C3-4DCC-8764-36A891BF815F", "Bytes sent per second by the network interface.", "Win32_PerfFormattedData_Tcpip_NetworkInterface", "BytesSentPersec"))
        End With
    End Sub

#End Region
#End Region

End Class
End Namespace
