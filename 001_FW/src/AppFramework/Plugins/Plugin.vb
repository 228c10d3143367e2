Imports Newtonsoft.Json
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Namespace AppFramework.Plugins

    ''' <summary>
    ''' Implemented by a plugin class in a plugin DLL (public, with a parameterless constructor).
    ''' </summary>
    Public Interface IPlugin : Inherits IDisposable
        ''' <summary> Starts the plugin; <paramref name="settingsFile"/> is where its settings are kept. False if it failed. </summary>
        Function Initialize(ByVal host As PluginHost, ByVal settingsFile As String) As Boolean
        ''' <summary> The application is shutting down. </summary>
        Sub OnAppShutdown()
        ''' <summary> Saves the plugin's settings to <paramref name="settingsFile"/>. </summary>
        Sub SaveSettings(ByVal settingsFile As String)
    End Interface

    ''' <summary> The result of AppPlugins.Initialize. </summary>
    Public Enum PluginInitializationResult
        Success
        ''' <summary> The plugin's Initialize returned False. </summary>
        Failed
        ''' <summary> The plugin's Initialize threw an exception. </summary>
        Exception
        ''' <summary> The plugin was initialised before. </summary>
        AlreadyInitialized
    End Enum

    ''' <summary>
    ''' A plugin found in the Plugins folder.
    ''' </summary>
    Public Class Plugin

        Public Sub New()
        End Sub

        Friend Sub New(ByVal instance As IPlugin, ByVal fileName As String)
            Dim asm As [Assembly] = instance.GetType().Assembly
            Me.IPlugin = instance
            Me.FileName = fileName
            Me.Name = If(asm.GetCustomAttribute(Of AssemblyTitleAttribute)()?.Title, instance.GetType().Name)
            Me.Guid = If(asm.GetCustomAttribute(Of GuidAttribute)()?.Value, "").ToUpperInvariant()
            Me.Version = asm.GetName().Version
        End Sub

        Public Property Name As String
        ''' <summary> The plugin assembly's GUID attribute, upper case. </summary>
        Public Property Guid As String
        <XmlIgnore, JsonConverter(GetType(Converters.VersionConverter))>
        Public Property Version As Version
        Public Property FileName As String

        ''' <summary> The plugin instance. </summary>
        <XmlIgnore, JsonIgnore>
        Public Property IPlugin As IPlugin

        <XmlIgnore, JsonIgnore>
        Public Property IsInitialized As Boolean

    End Class

End Namespace
