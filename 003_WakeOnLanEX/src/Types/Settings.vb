' Root object of the application's settings, grouping startup, GUI, keyboard, network, advanced,
' address book and licensed-feature sections. The constructor builds every section, so a new
' Settings never has a Nothing section. Each section except AddressBooks receives this instance as
' its owner.
Imports System.Xml.Serialization
Namespace Types
''' <summary>
''' The XmlType name is what XML output records for this type, so renaming or moving the class does
''' not change saved files as long as the attribute stays.
''' </summary>
<Serializable()>
<XmlType("Types.Settings")>
Public Class Settings

    Public Sub New()
        Startup = New SettingsClasses.Startup(Me)
        Gui = New SettingsClasses.Gui(Me)
        Keyboard = New SettingsClasses.Keyboard(Me)
        Network = New SettingsClasses.Network(Me)
        Advanced = New SettingsClasses.Advanced(Me)
        ' AddressBooks takes no owner, unlike its siblings; its class holds only plain values.
        AddressBooks = New SettingsClasses.AddressBooks()
        LicensedFeatures = New SettingsClasses.LicensedFeatures(Me)
    End Sub

    ''' <summary>
    ''' Setters replace a section without rewiring anything, so a replacement keeps whatever owner
    ''' it was built with rather than this instance.
    ''' </summary>
    Public Property Startup() As SettingsClasses.Startup
        Get
            Return _Startup
        End Get
        Set(ByVal value As SettingsClasses.Startup)
            _Startup = value
        End Set
    End Property
    Private _Startup As SettingsClasses.Startup

    Public Property Gui() As SettingsClasses.Gui
        Get
            Return _Gui
        End Get
        Set(ByVal value As SettingsClasses.Gui)
            _Gui = value
        End Set
    End Property
    Private _Gui As SettingsClasses.Gui

    Public Property Keyboard() As SettingsClasses.Keyboard
        Get
            Return _Keyboard
        End Get
        Set(ByVal value As SettingsClasses.Keyboard)
            _Keyboard = value
        End Set
    End Property
    Private _Keyboard As SettingsClasses.Keyboard

    Public Property Network() As SettingsClasses.Network
        Get
            Return _Network
        End Get
        Set(ByVal value As SettingsClasses.Network)
            _Network = value
        End Set
    End Property
    Private _Network As SettingsClasses.Network

    Public Property Advanced() As SettingsClasses.Advanced
        Get
            Return _Advanced
        End Get
        Set(ByVal value As SettingsClasses.Advanced)
            _Advanced = value
        End Set
    End Property
    Private _Advanced As SettingsClasses.Advanced

    Public Property AddressBooks() As SettingsClasses.AddressBooks
        Get
            Return _AddressBooks
        End Get
        Set(ByVal value As SettingsClasses.AddressBooks)
            _AddressBooks = value
        End Set
    End Property
    Private _AddressBooks As SettingsClasses.AddressBooks

    Public Property LicensedFeatures() As SettingsClasses.LicensedFeatures
        Get
            Return _LicensedFeatures
        End Get
        Set(ByVal value As SettingsClasses.LicensedFeatures)
            _LicensedFeatures = value
        End Set
    End Property
    Private _LicensedFeatures As SettingsClasses.LicensedFeatures

End Class
End Namespace
