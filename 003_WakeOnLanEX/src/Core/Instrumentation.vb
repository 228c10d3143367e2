Imports FW.ExtensionMethods

Namespace Core
<System.Xml.Serialization.XmlType("WoLEX.Core.Instrumentation")>
Friend Class Instrumentation

#Region "Variables: General"
    Friend Shared Pool As Types.InstrumentPool
    ''' <summary>
    ''' On Load, a stored pool older than this version is discarded and replaced by a default one.
    ''' Newer pools are kept.
    ''' </summary>
    Private Shared ReadOnly poolVersion As New Version(0, 2, 0, 0)
#End Region

#Region "Variables: Instruments"
    Friend Shared CounterCategories As New List(Of Types.Instrumentation.PerfCounterCategory)
#End Region


#Region "Instruments"
#Region "Public (Shared) Functions: General"
    ''' <summary>
    ''' Pool stays Nothing here when the feature is off, so Save must not run before Load.
    ''' </summary>
    Friend Shared Sub Initialize()
        If (Common.Features.AdvancedInstrumentation) Then
            Pool = New Types.InstrumentPool()
        End If
    End Sub

    Friend Shared Sub Load()
        ' Load the pool.
        Pool = FW.IO.File.Serializer.LoadJson(Of Types.InstrumentPool)(Startup.App.Locations.File.Custom("AppData-Instruments"), FW.IO.File.Serializer.SerializerOptions.None)

        ' Check if the pool and its version are valid otherwise regenerate.
        If Pool Is Nothing OrElse Pool.Version < poolVersion Then
            ' Nothing and outdated versions both lead here. The new pool is saved at once, so the
            ' next Load finds the current version.
            Pool = New Types.InstrumentPool("Default Pool", poolVersion, Startup.AppReleaseDate, "The default Instruments list.")
            CreateDefaults()
            Save()
        End If
    End Sub

    Friend Shared Sub Save()
        ' This writes to the same file Load reads. Pool must not be Nothing.
        Pool.SaveAsJson(Startup.App.Locations.File.Custom("AppData-Instruments"), FW.IO.File.Serializer.SerializerOptions.Indented)
    End Sub
#End Region

#Region "Private (Shared) Functions: Instruments"
    Private Shared Sub CreateDefaults()
    End Sub

#End Region
#End Region

End Class
End Namespace
