Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.Xml.Serialization

Namespace Common

    ''' <summary>
    ''' Holds the feature limits and switches as shared state. The initial field values are the Free
    ''' edition limits, and the backing fields are Protected Friend so other code in the assembly
    ''' can change them.
    ''' </summary>
    <XmlType("WoLEX.Common.Features")>
    Friend Class Features

        '###################################################################################################################################################
        'App
        '###################################################################################################################################################
        Friend Const REGISTERED_PLUGIN_GUID As String = "4BC56F71-C9A7-48DA-B10E-EC65C6EEF886"
        Friend Shared ReadOnly REGISTERED_PLUGIN_MINIMUM_VERSION As New Version(3, 2, 0, 0)

        '###################################################################################################################################################
        'AddressBook
        '###################################################################################################################################################

        Protected Friend Shared _edition As Features.Editions = Features.Editions.Free

        ''' <summary>
        ''' Returns the currently licensed WakeOnLanEX Edition. The Free Edition is a non-licensed Edition whereas the Enterprise 
        ''' Edition provides all of the product features, size and usage limits. A Home Edition license allows for some 
        ''' fundamental features to be enabled, provided the size and usage limits are not exceeded.
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(False)>
        <DefaultValue(GetType(Editions), "Free")>
        <JsonIgnoreAttribute()>
        <XmlIgnore()>
        Friend Shared ReadOnly Property Edition As Editions
            Get
                ' Neither the JSON nor the XML serializer writes this property.
                Return _edition
            End Get
        End Property

        ''' <summary>
        ''' DefaultValue does not set the field. Keep the initializer and the attribute value (5) in
        ''' step, or designers and serializers will misreport whether the value is the default.
        ''' </summary>
        Protected Friend Shared _totalDevices As Integer = 5

        ''' <summary>
        ''' All Editions allow a limited number of address book entries. If the limit is exceeded then only 
        ''' the Enterprise Edition license will enable a greater or infinite address book size.
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(5)>
        Friend Shared ReadOnly Property TotalDevices As Integer
            Get
                Return _totalDevices
            End Get
        End Property

        ''' <summary>
        ''' Same rule as the device limit: the initializer and DefaultValue(1) must match.
        ''' </summary>
        Protected Friend Shared _totalCustomActions As Integer = 1

        ''' <summary>
        ''' All Editions allow a limited number of Custom Actions. If the limit is exceeded then only 
        ''' the Enterprise Edition license will enable a greater or infinite number of Custom Actions.
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(1)>
        Public Shared ReadOnly Property TotalCustomActions As Integer
            Get
                Return _totalCustomActions
            End Get
        End Property

        '###################################################################################################################################################
        'Gui
        '###################################################################################################################################################

        Protected Friend Shared _autoDiscovery As Boolean = False

        ''' <summary>
        ''' All Editions include the 'Auto Discovery' feature whereby network devices, that support Wake on LAN, can be discovered.
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property AutoDiscovery As Boolean
            Get
                ' Returns False until code in the assembly sets the field. The summary text is not
                ' what decides availability.
                Return _autoDiscovery
            End Get
        End Property

        Protected Friend Shared _instrumentation As Boolean = False

        ''' <summary>
        ''' All Editions include the 'Instrumentation' feature.
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property Instrumentation As Boolean
            Get
                Return _instrumentation
            End Get
        End Property

        Protected Friend Shared _events As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property Events As Boolean
            Get
                Return _events
            End Get
        End Property

        Protected Friend Shared _secureOn As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property SecureOn As Boolean
            Get
                Return _secureOn
            End Get
        End Property

        Protected Friend Shared _advancedInstrumentation As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared Property AdvancedInstrumentation As Boolean
            Get
                Return _advancedInstrumentation
            End Get
            Set(value As Boolean)
                ' Unlike most of the switches, this one and ExtendedInstrumentation and
                ' LcdKeyboard have public setters, so any caller can change them at run time.
                _advancedInstrumentation = value
            End Set
        End Property

        Protected Friend Shared _extendedInstrumentation As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared Property ExtendedInstrumentation As Boolean
            Get
                Return _extendedInstrumentation
            End Get
            Set(value As Boolean)
                _extendedInstrumentation = value
            End Set
        End Property

        Protected Friend Shared _staggeredWakeUp As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property StaggeredWakeUp As Boolean
            Get
                Return _staggeredWakeUp
            End Get
        End Property

        Protected Friend Shared _gotoFrontend As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property GotoFrontend As Boolean
            Get
                Return _gotoFrontend
            End Get
        End Property

        Protected Friend Shared _macFile As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property MacFile As Boolean
            Get
                Return _macFile
            End Get
        End Property

        Protected Friend Shared _multipleAddressBooks As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property MultipleAddressBooks As Boolean
            Get
                Return _multipleAddressBooks
            End Get
        End Property

        Protected Friend Shared _remoteAddressBooks As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared ReadOnly Property RemoteAddressBooks As Boolean
            Get
                Return _remoteAddressBooks
            End Get
        End Property

        Protected Friend Shared _lcdKeyboard As Boolean = False

        ''' <summary>
        ''' All Editions
        ''' </summary>
        <Category("")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Shared Property LcdKeyboard As Boolean
            Get
                Return _lcdKeyboard
            End Get
            Set(value As Boolean)
                _lcdKeyboard = value
            End Set
        End Property

        '###################################################################################################################################################
        'Misc
        '###################################################################################################################################################

        Protected Friend Shared _enableAllFeatures As Boolean

        ''' <summary>
        ''' The field has no initializer, so this is False until it is set. The getter does not
        ''' change the other properties, which keep reporting their own fields.
        ''' </summary>
        Public Shared ReadOnly Property EnableAllFeatures As Boolean
            Get
                Return _enableAllFeatures
            End Get
        End Property

        ''' <summary>
        ''' Represents the currently available editions of this product.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        <XmlType("WoLEX.Common.Features.Editions")>
        Public Enum Editions
            ''' <summary>
            ''' Free is the first member, value 0. The DefaultValue on Edition names "Free" as text,
            ''' so renaming this member breaks that attribute.
            ''' </summary>
            Free
            Home
            Enterprise
        End Enum

    End Class

End Namespace
