' Stores the stagger wake-up options and the Logitech LCD style as a child of Settings, shown in a
' property grid and serialized to XML and JSON. Each property reads and writes its own backing
' field. The field initializer supplies the starting value, while the DefaultValue attribute only
' reports it to the grid and serializers and sets nothing itself.
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports WakeOnLanEX.Enumerations
Namespace Types.SettingsClasses
    <System.Xml.Serialization.XmlType("Types.SettingsClasses.LicensedFeatures")>
    Public Class LicensedFeatures

        Private _Parent As Settings

        Public Sub New(ByVal parent As Settings)
            _Parent = parent
        End Sub

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike Keyboard.Parent, this property is writable. Deserialization leaves it Nothing
        ''' because both serializers skip it, and the owner can then reattach the instance here.
        ''' </summary>
        <Browsable(False), System.Xml.Serialization.XmlIgnore, JsonIgnore()>
        Public Property Parent As Settings
            Get
                Return _Parent
            End Get
            Set(value As Settings)
                _Parent = value
            End Set
        End Property

        Private _StaggerWakeUp As Boolean
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Property StaggerWakeUp() As Boolean
            Get
                Return Me._StaggerWakeUp
            End Get
            Set(ByVal value As Boolean)
                Me._StaggerWakeUp = value
            End Set
        End Property

        ''' <summary>
        ''' Starts at 1500, and the setter has no range check, so zero or negative values are stored
        ''' as given.
        ''' </summary>
        Private _StaggerWakeUpInterval As Integer = 1500
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(1500)>
        Public Property StaggerWakeUpInterval() As Integer
            Get
                Return Me._StaggerWakeUpInterval
            End Get
            Set(ByVal value As Integer)
                Me._StaggerWakeUpInterval = value
            End Set
        End Property

        ''' <summary>
        ''' Starts at 1 and, like the interval, is stored without any check.
        ''' </summary>
        Private _StaggerWakeUpDeviceCount As Integer = 1
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(1)>
        Public Property StaggerWakeUpDeviceCount() As Integer
            Get
                Return Me._StaggerWakeUpDeviceCount
            End Get
            Set(ByVal value As Integer)
                Me._StaggerWakeUpDeviceCount = value
            End Set
        End Property

        ''' <summary>
        ''' The grid and serializers compare against the DefaultValue string, so keep it and this
        ''' initializer naming the same enum member.
        ''' </summary>
        Private _logitechLcd As LogitechLcdStyle = LogitechLcdStyle.ListView
        <Category("")>
        <DefaultValue(GetType(LogitechLcdStyle), "ListView")>
        <Description("")>
        <Browsable(True)>
        Public Property LogitechLcd() As LogitechLcdStyle
            Get
                Return Me._logitechLcd
            End Get
            Set(value As LogitechLcdStyle)
                Me._logitechLcd = value
            End Set
        End Property

    End Class
End Namespace
