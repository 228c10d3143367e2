Imports System.Runtime.InteropServices

Namespace Helpers

''' <summary>
''' Sends one-way text messages to the "messngr" mailslot on a remote machine through kernel32
''' calls.
''' </summary>
Partial Public Class Mailslots
#Region "Constants"
    Const INVALID_HANDLE_VALUE = -1
    Const GENERIC_WRITE = &H40000000
    Const FILE_READ_DATA As Integer = 1
    Const OPEN_EXISTING = 3
    Const FILE_SHARE_READ = 1
    Const FILE_SHARE_WRITE = 2
    Const FILE_ATTRIBUTE_NORMAL = &H80
#End Region

#Region "Imported Functions"
#If WINDOWS Then
    Friend Declare Auto Function CreateMailslot Lib "kernel32" (ByVal lpName As String, ByVal nMaxMessageSize As Int32, ByVal lReadTimeout As Int32) As IntPtr
    Friend Declare Function GetMailslotInfo Lib "kernel32" (ByVal hMailslot As IntPtr, ByRef lpMaxMessageSize As Int32, _
                ByRef lpNextSize As Int32, ByRef lpMessageCount As Int32, ByRef lpReadTimeout As Int32) As Boolean
    Friend Declare Auto Function CreateFile Lib "kernel32" _
      (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String, ByVal dwDesiredAccess As Int32, _
      ByVal dwShareMode As Int32, _
      ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, _
      ByVal dwCreationDistribution As Int32, ByVal dwFlagsAndAttributes As Int32, _
      ByVal hTemplateFile As IntPtr) As IntPtr

    Private Declare Function WriteFile Lib "kernel32" _
      (ByVal hFile As IntPtr, ByVal lpBuffer As Byte(), _
      ByVal nNumberOfBytesToWrite As Int32, _
      ByRef lpNumberOfBytesWritten As Int32, ByVal lpOverlapped As IntPtr) As Int32
    Private Declare Function CloseHandle Lib _
      "kernel32" (ByVal hHandle As IntPtr) As Int32
#End If
#End Region

#Region "Structures"
    ''' <summary>
    ''' Sequential layout keeps the fields in the native SECURITY_ATTRIBUTES order, because the
    ''' structure is passed by reference to CreateFile.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure SECURITY_ATTRIBUTES
        Public nLength As Int32
        Public lpSecurityDescriptor As IntPtr
        Public bInheritHandle As Boolean
    End Structure
#End Region

    ''' <summary>
    ''' The caller receives no result, so it cannot tell whether the message arrived.
    ''' </summary>
    Public Shared Sub SendMessage(destinationIP As String, message As String)

        Dim handle As IntPtr
        Dim slotname As String = "\\" + destinationIP + "\mailslot\messngr"
        ' ASCII encoding replaces any non-ASCII character with "?".
        Dim byted As Byte() = System.Text.Encoding.ASCII.GetBytes(message)
        Dim numWritten As Int32 = 0

        ' This structure needs an int set to the size of the structure
        ' amongst other things so start by creating up this structure
        Dim secattr As SECURITY_ATTRIBUTES = New SECURITY_ATTRIBUTES
        ' Set the length member to it's size in bytes (as it is 3 ints)
        secattr.nLength = Marshal.SizeOf(secattr)
        ' Setting an IntPtr to null pointer value same as NULL in C or VB
        secattr.lpSecurityDescriptor = 0
        ' Set this value to true and the handle is inherited
        secattr.bInheritHandle = False

        ' Now call the API and assign it's return value to our IntPtr
        handle = CreateFile(slotname, _
         GENERIC_WRITE, FILE_SHARE_WRITE, secattr, OPEN_EXISTING, _
         FILE_ATTRIBUTE_NORMAL, 0)
        ' Close handle if valid mailslot handle opened    
        If Not handle.Equals(New IntPtr(INVALID_HANDLE_VALUE)) Then
            WriteFile(handle, byted, byted.Length, numWritten, 0)
            ' Each call opens its own handle, writes once and closes it, so no handle outlives the
            ' call.
            CloseHandle(handle)
        End If

    End Sub

End Class

End Namespace
