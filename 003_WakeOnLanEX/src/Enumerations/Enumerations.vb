' Declares the application's shared enumerations, and each is tagged with XmlType so that
' XmlSerializer writes it under a fixed WoLEX-prefixed type name. No member sets an explicit
' value, so each member takes its position from zero. Inserting or reordering members changes the
' numbers wherever values are stored as integers, while XML output uses the member names.
Imports System.Xml.Serialization

Namespace Enumerations

    <XmlType("WoLEX.Enumerations.ActionType")>
    Public Enum ActionType
        WakeUp
        Shutdown
        LogOff
        Restart
        None
        CustomAction
    End Enum

    <XmlType("WoLEX.Enumerations.ConnectionStatus")>
    Public Enum ConnectionStatus
        Unknown
        Offline
        Online
        ''' <summary>
        ''' The brackets are needed because Error is a Visual Basic keyword; code still refers to it
        ''' as ConnectionStatus.Error.
        ''' </summary>
        [Error]
        FatalError
    End Enum

    <XmlType("WoLEX.Enumerations.DisplayMode")>
    Public Enum DisplayMode
        Normal
        Desktop
    End Enum

    <XmlType("WoLEX.Enumerations.EditType")>
    Public Enum EditType
        AddEntry
        EditEntry
    End Enum

    <XmlType("WoLEX.Enumerations.ExportResult")>
    Public Enum ExportResult
        ''' <summary>
        ''' IExport.Perform returns this type, and because OK is zero, an unset ExportResult reads
        ''' as success.
        ''' </summary>
        OK
        ErrorUnknown
    End Enum

    <XmlType("WoLEX.Enumerations.Form")>
    Public Enum Form
        Main
        About
        CustomActionEditor
        EditEntry
        AutoDiscovery
        Settings
        Message
        Popup
    End Enum

    <XmlType("WoLEX.Enumerations.ImportExportField")>
    Public Enum ImportExportField
        Name
        Mac
        Port
        Action
        Group
        Notes
        Frontend
        Domain
        BroadcastAddress
        Ip
    End Enum

    <XmlType("WoLEX.Enumerations.ImportResult")>
    Public Enum ImportResult
        OK
        ErrorNotValid
        ErrorUnknown
    End Enum

    <XmlType("WoLEX.Enumerations.KeyAction")>
    Public Enum KeyAction
        ''' <summary>
        ''' The brackets are needed because Nothing is a keyword; as value zero it is also the
        ''' default of an unset KeyAction.
        ''' </summary>
        [Nothing]

        Entry_New
        Entry_Edit

        App_ShowAutoDiscovery
        App_ShowLog
        App_ShowSettings
        App_ShowBackupRestore
        App_CheckForUpdate
        App_Minimise
        App_Close
    End Enum

    <XmlType("WoLEX.Enumerations.LogitechLcdStyle")>
    Public Enum LogitechLcdStyle
        None
        Custom
        ListView
    End Enum

    <XmlType("WoLEX.Enumerations.MessageSendType")>
    Public Enum MessageSendType
        NetSend
        MailSlot
    End Enum

    <XmlType("WoLEX.Enumerations.ToolbarStyle")>
    Public Enum ToolbarStyle
        Professional
        System
        Silver
        Chrome
        Metro
    End Enum

#Region "Internal Enumerations"

    ''' <summary>
    ''' Friend keeps this enumeration inside its own assembly, unlike the others.
    ''' </summary>
    <XmlType("WoLEX.Enumerations.ImageSize")>
    Friend Enum ImageSize
        size16
        size24
        size32
        size48
    End Enum

#End Region

End Namespace
