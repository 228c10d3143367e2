Imports System.Runtime.CompilerServices
Imports System.Security

Namespace ExtensionMethods

    ''' <summary> Extension methods on objects and values: JSON files, secure strings, Booleans, application state. </summary>
    Public Module ObjectExtensions

        ''' <summary> Loads a JSON file into a new T (Nothing when the file is missing or unreadable). </summary>
        <Extension>
        Public Function LoadAsJson(Of T)(fileName As String, Optional options As IO.File.Serializer.SerializerOptions = IO.File.Serializer.SerializerOptions.None) As T
            Return IO.File.Serializer.LoadJson(Of T)(fileName, options)
        End Function

        ''' <summary> Saves the object as a JSON file. </summary>
        <Extension>
        Public Function SaveAsJson(Of T)(obj As T, fileName As String, Optional options As IO.File.Serializer.SerializerOptions = IO.File.Serializer.SerializerOptions.None) As (Success As Boolean, Message As String)
            Return IO.File.Serializer.SaveAsJson(obj, fileName, options)
        End Function

        ''' <summary> The plain text of a secure string ("" for Nothing). </summary>
        <Extension>
        Public Function ToUnsecureString(value As SecureString) As String
            If value Is Nothing Then Return ""
            Return New Global.System.Net.NetworkCredential("", value).Password
        End Function

        <Extension>
        Public Function IsNotEmpty(value As SecureString) As Boolean
            Return value IsNot Nothing AndAlso value.Length > 0
        End Function

        <Extension>
        Public Function ToYesNo(value As Boolean) As String
            Return If(value, "Yes", "No")
        End Function

        ''' <summary> 1 for True (-1, as CInt gives, when positive is False), 0 for False. </summary>
        <Extension>
        Public Function ToInteger(value As Boolean, Optional positive As Boolean = True) As Integer
            Return If(value, If(positive, 1, -1), 0)
        End Function

        ''' <summary> True when the application must not go on: another instance runs, it has expired or its executable is not valid. </summary>
        <Extension>
        Public Function ShouldExit(state As AppFramework.App.AppState) As Boolean
            Return (state And (AppFramework.App.AppState.AlreadyRunning Or AppFramework.App.AppState.Expired Or AppFramework.App.AppState.InvalidExecutable)) <> 0
        End Function

    End Module

End Namespace
