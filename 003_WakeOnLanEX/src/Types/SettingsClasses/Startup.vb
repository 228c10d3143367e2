' Startup settings are edited in a property grid and saved by XML and JSON serializers; the
' back-reference to the owning Settings is excluded from all three.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types.SettingsClasses
    <XmlType("Types.SettingsClasses.Startup")>
    Public Class Startup



#Region "Properties"


        ''' <summary>
        ''' Only New(parent) assigns this; objects built through the parameterless New(), which
        ''' XmlSerializer requires, keep it Nothing.
        ''' </summary>
        <Browsable(False), XmlIgnore, JsonIgnore()>
        Public ReadOnly Property Parent As Settings


#Region "General"

        <Category("Startup"), Description("If True, WoLEX will start minimised to the system tray. Useful when used with StartWithWindows. Default is False."), DefaultValue(False), Browsable(True)>
        Public Property StartMinimised As Boolean

        <Category("Startup"), Description("If True, WoLEX will start during Windows startup. Default is False."), DefaultValue(False), Browsable(False)>
        Public Property StartWithWindows As Boolean

#Region "Check For Update"

        ''' <summary>
        ''' DefaultValue assigns nothing; the initializer supplies 7 and must stay equal to it so
        ''' the grid and serializers treat 7 as the default.
        ''' </summary>
        <Browsable(True)>
        <Category("")>
        <Description("")>
        <DefaultValue(7)>
        Public Property CheckForUpdateIntervalInDays As Integer = 7

#End Region

#End Region


#End Region

#Region "Constructors"

        Public Sub New(parent As Settings)
            Me._Parent = parent
        End Sub

        Public Sub New()
        End Sub

#End Region

    End Class
End Namespace
