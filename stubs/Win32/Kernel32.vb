' Stand-in for kernel32.dll's FindFirstFileExW, FindNextFileW and FindClose (fast directory listing on Windows):
' the same calls, done in managed code over System.IO so that directory scans work on Mono.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Win32.SafeHandles

Namespace Win32.Kernel32

    ''' <summary> Handle of an open file search; releasing it stands for FindClose. </summary>
    Friend NotInheritable Class SafeFindHandle
        Inherits SafeHandleZeroOrMinusOneIsInvalid

        ''' <summary> An invalid handle (search failed or found nothing). </summary>
        Friend Sub New()
            MyBase.New(True)
        End Sub

        Friend Sub New(id As IntPtr)
            MyBase.New(True)
            SetHandle(id)
        End Sub

        Protected Overrides Function ReleaseHandle() As Boolean
            Return UnsafeNativeMethods.FindClose(handle)
        End Function

    End Class

    ''' <summary> The file search calls; each open search is an enumerator kept under its handle's number. </summary>
    Friend NotInheritable Class UnsafeNativeMethods

        Private Shared ReadOnly searches As New ConcurrentDictionary(Of IntPtr, IEnumerator(Of Structures.WIN32_FIND_DATA))
        Private Shared lastId As Long

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Opens a search for "folder\pattern" (a leading \\?\ is dropped; * and ? are wildcards, matched ignoring case) and
        ''' returns its first entry. As on Windows, "." and ".." come first where the pattern takes them. The handle is
        ''' invalid when the folder can't be read or nothing matches.
        ''' </summary>
        Friend Shared Function FindFirstFileEx(lpFileName As String, fInfoLevelId As Constants.FINDEX_INFO_LEVELS, ByRef lpFindFileData As Structures.WIN32_FIND_DATA,
                                               fSearchOp As Constants.FINDEX_SEARCH_OP, lpSearchFilter As IntPtr, dwAdditionalFlags As Constants.FINDEX_SEARCH_FLAG) As SafeFindHandle
            Dim entries As IEnumerator(Of Structures.WIN32_FIND_DATA)
            Try
                Dim name = If(lpFileName, "")
                If name.StartsWith("\\?\", StringComparison.Ordinal) Then name = name.Substring(4)
                Dim cut = name.LastIndexOfAny({"\"c, "/"c})
                If cut < 0 Then Return New SafeFindHandle()
                Dim folder = New DirectoryInfo(If(cut = 0, name.Substring(0, 1), name.Substring(0, cut)))
                Dim pattern = name.Substring(cut + 1)
                ' Read now, so that a missing or unreadable folder fails here, as FindFirstFileEx does.
                Dim found = folder.GetFileSystemInfos()
                entries = Search(folder, found, pattern, fSearchOp = Constants.FINDEX_SEARCH_OP.FindExSearchLimitToDirectories).GetEnumerator()
                If Not entries.MoveNext() Then
                    entries.Dispose()
                    Return New SafeFindHandle()
                End If
            Catch
                Return New SafeFindHandle()
            End Try

            lpFindFileData = entries.Current
            Dim id = New IntPtr(Interlocked.Increment(lastId))
            searches(id) = entries
            Return New SafeFindHandle(id)
        End Function

        ''' <summary> Gives the next entry of an open search; False when there is none. </summary>
        Friend Shared Function FindNextFile(hFindFile As SafeFindHandle, ByRef lpFindFileData As Structures.WIN32_FIND_DATA) As Boolean
            Dim entries As IEnumerator(Of Structures.WIN32_FIND_DATA) = Nothing
            If hFindFile Is Nothing OrElse hFindFile.IsInvalid OrElse hFindFile.IsClosed OrElse
                Not searches.TryGetValue(hFindFile.DangerousGetHandle(), entries) Then Return False

            Try
                If Not entries.MoveNext() Then Return False
            Catch
                Return False
            End Try

            lpFindFileData = entries.Current
            Return True
        End Function

        ''' <summary> Ends a search and forgets its state. </summary>
        Friend Shared Function FindClose(hFindFile As IntPtr) As Boolean
            Dim entries As IEnumerator(Of Structures.WIN32_FIND_DATA) = Nothing
            If Not searches.TryRemove(hFindFile, entries) Then Return False
            entries.Dispose()
            Return True
        End Function

        Private Shared Iterator Function Search(folder As DirectoryInfo, found As FileSystemInfo(), pattern As String, directoriesOnly As Boolean) As IEnumerable(Of Structures.WIN32_FIND_DATA)
            Dim matcher = New Regex("^" & Regex.Escape(pattern).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim matchesAll = pattern = "*" OrElse pattern = "*.*"

            ' A root folder has no "." and ".." entries.
            If folder.Parent IsNot Nothing Then
                If matchesAll OrElse matcher.IsMatch(".") Then Yield ToFindData(folder, ".")
                If matchesAll OrElse matcher.IsMatch("..") Then Yield ToFindData(folder.Parent, "..")
            End If

            For Each info In found
                If directoriesOnly AndAlso TypeOf info IsNot DirectoryInfo Then Continue For
                If matchesAll OrElse matcher.IsMatch(info.Name) Then Yield ToFindData(info, info.Name)
            Next
        End Function

        Private Shared Function ToFindData(info As FileSystemInfo, name As String) As Structures.WIN32_FIND_DATA
            Dim data = New Structures.WIN32_FIND_DATA With {.cFileName = name, .cAlternate = "", .dwFileAttributes = FileAttributes.Normal}
            Try
                data.dwFileAttributes = info.Attributes
                data.ftCreationTime = ToFileTime(info.CreationTimeUtc)
                data.ftLastAccessTime = ToFileTime(info.LastAccessTimeUtc)
                data.ftLastWriteTime = ToFileTime(info.LastWriteTimeUtc)
                Dim size = If(TypeOf info Is FileInfo, DirectCast(info, FileInfo).Length, 0L)
                data.nFileSizeHigh = CUInt(size >> 32)
                data.nFileSizeLow = CUInt(size And &HFFFFFFFFL)
            Catch
                ' An entry that can't be read (e.g. a dangling link) is still listed, as far as it is known.
            End Try
            Return data
        End Function

        Private Shared Function ToFileTime(value As Date) As Long
            Return If(value.Year < 1601, 0L, value.ToFileTimeUtc())
        End Function

    End Class

End Namespace
