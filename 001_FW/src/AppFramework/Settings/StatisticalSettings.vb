Imports Newtonsoft.Json
Imports System.Xml.Serialization

Namespace AppFramework.Settings

    ''' <summary>
    ''' Launch and run-time statistics of the application (Locations.File.Statistics).
    ''' </summary>
    Public Class StatisticalSettings : Inherits SettingsBase

        ''' <summary>
        ''' Backing fields shared by the public properties and the tick properties, so the Json and
        ''' XML forms read and write the same values.
        ''' </summary>
        Friend _launchCount As Integer
        ''' <summary>
        ''' Nullable: stays Nothing in a new instance until a launch time is set or loaded.
        ''' </summary>
        Friend _lastLaunched As DateTime?
        Friend _lastExited As DateTime?
        Friend _lastDuration As TimeSpan
        Friend _totalDuration As TimeSpan

        ''' <summary>
        ''' Parameterless constructor for the XML serializer and Json.NET to build an instance on
        ''' load; _parent stays Nothing, so Save then writes Json unless App sets _parent.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' With a parent, Save uses that App's Serializer choice.
        ''' </summary>
        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> Loads the file, or returns Nothing when it is missing or unreadable. </summary>
        Public Shared Function Load(ByVal path As String, ByVal serializer As App.SerializerFlag) As StatisticalSettings
            ' TryCast gives Nothing both when the loader returns Nothing and when it returns an
            ' object of another type.
            Return TryCast(SettingsSerializer.Load(GetType(StatisticalSettings), path, serializer), StatisticalSettings)
        End Function

        ''' <summary> False (the "nostats" switch) stops the statistics from being saved. Not saved. </summary>
        <XmlIgnore, JsonIgnore>
        Public Property TrackStatistics As Boolean = True

        ''' <summary>
        ''' Gates the base Save: with TrackStatistics False, Save returns without writing, so any
        ''' existing file keeps its old contents.
        ''' </summary>
        Protected Overrides Function CanSave() As Boolean
            Return Me.TrackStatistics
        End Function

        Public Property LaunchCount As Integer
            Get
                Return Me._launchCount
            End Get
            Set(value As Integer)
                Me._launchCount = value
            End Set
        End Property

        Public Property LastLaunched As DateTime?
            Get
                Return Me._lastLaunched
            End Get
            Set(value As DateTime?)
                Me._lastLaunched = value
            End Set
        End Property

        Public Property LastExited As DateTime?
            Get
                Return Me._lastExited
            End Get
            Set(value As DateTime?)
                Me._lastExited = value
            End Set
        End Property

        ''' <summary>
        ''' Skipped by the XML serializer, which stores LastDurationTicks under the element name
        ''' LastDuration instead; Json still writes this property and skips the ticks one.
        ''' </summary>
        <XmlIgnore>
        Public Property LastDuration As TimeSpan
            Get
                Return Me._lastDuration
            End Get
            Set(value As TimeSpan)
                Me._lastDuration = value
            End Set
        End Property

        <XmlIgnore>
        Public Property TotalDuration As TimeSpan
            Get
                Return Me._totalDuration
            End Get
            Set(value As TimeSpan)
                Me._totalDuration = value
            End Set
        End Property

        ''' <summary> LastDuration in ticks, for the XML serializer, which cannot write a TimeSpan. </summary>
        <XmlElement("LastDuration"), JsonIgnore, ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never)>
        Public Property LastDurationTicks As Long
            Get
                ' One tick is 100 ns, so a 90-second run is stored as 900,000,000.
                Return Me._lastDuration.Ticks
            End Get
            Set(value As Long)
                ' FromTicks rebuilds the exact TimeSpan, so a save and load lose no precision.
                Me._lastDuration = TimeSpan.FromTicks(value)
            End Set
        End Property

        ''' <summary> TotalDuration in ticks, for the XML serializer. </summary>
        <XmlElement("TotalDuration"), JsonIgnore, ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never)>
        Public Property TotalDurationTicks As Long
            Get
                ' Same round trip as LastDurationTicks, for the running total.
                Return Me._totalDuration.Ticks
            End Get
            Set(value As Long)
                Me._totalDuration = TimeSpan.FromTicks(value)
            End Set
        End Property

    End Class

End Namespace
