Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Security

Namespace ExtensionMethods

    ''' <summary> Extension methods on strings, file and directory paths. </summary>
    Public Module StringExtensions

#Region " Text "

        ''' <summary> True when the string is Nothing or empty (or only white space when trim is set). </summary>
        <Extension>
        Public Function IsEmpty(value As String, Optional trim As Boolean = False) As Boolean
            Return If(trim, String.IsNullOrWhiteSpace(value), String.IsNullOrEmpty(value))
        End Function

        <Extension>
        Public Function IsNotEmpty(value As String, Optional trim As Boolean = False) As Boolean
            Return Not IsEmpty(value, trim)
        End Function

        ''' <summary> The replacement when the string is empty, otherwise the string itself. </summary>
        <Extension>
        Public Function IfEmpty(value As String, replacement As String, Optional trim As Boolean = False) As String
            Return If(IsEmpty(value, trim), replacement, value)
        End Function

        ''' <summary> True when the string has at least one character and all are the digits 0-9. </summary>
        <Extension>
        Public Function ContainsOnlyDigits(value As String) As Boolean
            Return Not String.IsNullOrEmpty(value) AndAlso value.All(Function(c) c >= "0"c AndAlso c <= "9"c)
        End Function

        <Extension>
        Public Function CapitaliseInitial(value As String) As String
            If String.IsNullOrEmpty(value) Then Return value
            Return Char.ToUpper(value(0), CultureInfo.CurrentCulture) & value.Substring(1)
        End Function

        ''' <summary> The value as one CSV field: quoted (quotes doubled) when it holds a delimiter, quote or line break. </summary>
        <Extension>
        Public Function EscapeAsCsv(value As String) As String
            If value Is Nothing Then Return ""
            If value.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab}) < 0 Then Return value
            Return """" & value.Replace("""", """""") & """"
        End Function

        ''' <summary> The first length characters; with ellipsis, a shortened string ends in "...". </summary>
        <Extension>
        Public Function Left(value As String, length As Integer, Optional ellipsis As Boolean = False) As String
            If value Is Nothing OrElse value.Length <= length Then Return value
            Return value.Substring(0, Math.Max(0, length)) & If(ellipsis, "...", "")
        End Function

        ''' <summary> The string without its first count characters. </summary>
        <Extension>
        Public Function RemoveLeft(value As String, count As Integer) As String
            If value Is Nothing Then Return Nothing
            Return If(count >= value.Length, "", value.Substring(Math.Max(0, count)))
        End Function

        ''' <summary> The string without its last count characters. </summary>
        <Extension>
        Public Function RemoveRight(value As String, count As Integer) As String
            If value Is Nothing Then Return Nothing
            Return If(count >= value.Length, "", value.Substring(0, value.Length - Math.Max(0, count)))
        End Function

        <Extension>
        Public Function RemoveIfStartsWith(value As String, prefix As String) As String
            If value Is Nothing OrElse String.IsNullOrEmpty(prefix) OrElse Not value.StartsWith(prefix, StringComparison.Ordinal) Then Return value
            Return value.Substring(prefix.Length)
        End Function

        ''' <summary> The string count times over. </summary>
        <Extension>
        Public Function Repeat(value As String, count As Integer) As String
            Return String.Concat(Enumerable.Repeat(value, Math.Max(0, count)))
        End Function

        ''' <summary> True when the string ends with any of the values, ignoring case. </summary>
        <Extension>
        Public Function EndsWith(value As String, values As String()) As Boolean
            If value Is Nothing OrElse values Is Nothing Then Return False
            Return values.Any(Function(v) v IsNot Nothing AndAlso value.EndsWith(v, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' The string with every character that Windows or this system forbids in a file name removed, trimmed of
        ''' spaces and trailing dots; removeSpaces also drops the spaces inside.
        ''' </summary>
        <Extension>
        Public Function MakeFilesystemLegal(value As String, Optional removeSpaces As Boolean = False) As String
            If value Is Nothing Then Return Nothing
            Dim illegal = Global.System.IO.Path.GetInvalidFileNameChars().Concat("<>:""/\|?*").ToArray()
            Dim result = New String(value.Where(Function(c) Not illegal.Contains(c) AndAlso Not Char.IsControl(c)).ToArray())
            If removeSpaces Then result = result.Replace(" ", "")
            Return result.Trim().TrimEnd("."c).Trim()
        End Function

        ''' <summary> The string as a Uri of the given kind; Nothing when it is not one, unless throwOnError is set. </summary>
        <Extension>
        Public Function ToUri(value As String, Optional throwOnError As Boolean = False, Optional kind As UriKind = UriKind.Absolute) As Uri
            If throwOnError Then Return New Uri(value, kind)
            Dim result As Uri = Nothing
            Return If(Uri.TryCreate(value, kind, result), result, Nothing)
        End Function

        ''' <summary> A colour from hex ("1DA1F2", "#FF1DA1F2") or, with allowNames, a colour name; defaultColor otherwise. </summary>
        <Extension>
        Public Function ToColor(value As String, Optional allowNames As Boolean = True, Optional defaultColor As Color = Nothing) As Color
            If String.IsNullOrWhiteSpace(value) Then Return defaultColor
            Dim hex = value.Trim().TrimStart("#"c)
            Dim number As Integer
            If (hex.Length = 6 OrElse hex.Length = 8) AndAlso Integer.TryParse(hex, NumberStyles.HexNumber, CultureInfo.InvariantCulture, number) Then
                Return If(hex.Length = 6, Color.FromArgb(255, Color.FromArgb(number)), Color.FromArgb(number))
            End If
            If allowNames Then
                Dim named = Color.FromName(value.Trim())
                If named.IsKnownColor Then Return named
            End If
            Return defaultColor
        End Function

        <Extension>
        Public Function ToSecureString(value As String, Optional makeReadOnly As Boolean = True) As SecureString
            Dim result = New SecureString()
            For Each c In If(value, "")
                result.AppendChar(c)
            Next
            If makeReadOnly Then result.MakeReadOnly()
            Return result
        End Function

#End Region

#Region " Shell and clipboard "

        ''' <summary> Opens the address in the system's web browser. </summary>
        <Extension>
        Public Function LaunchInBrowser(url As String) As (Result As Boolean, ErrorMessage As String)
            If IsEmpty(url, True) Then Return (False, "No address was given.")
            Try
                Process.Start(url)
            Catch ex As Exception
                ' Mono's shell execute opens no address or folder; the desktop's opener (xdg-open) does.
                Try
                    Process.Start(New ProcessStartInfo("xdg-open", Chr(34) & url & Chr(34)) With {.UseShellExecute = False})
                Catch
                    Return (False, ex.Message)
                End Try
            End Try
            Return (True, Nothing)
        End Function

        ''' <summary> Puts the text on the clipboard, trying again up to retries times while another program holds it. </summary>
        <Extension>
        Public Function ToClipboard(text As String, Optional retries As Integer = 4) As (Result As Boolean, ErrorMessage As String)
            Return ToClipboard(text, TextDataFormat.UnicodeText, retries)
        End Function

        <Extension>
        Public Function ToClipboard(text As String, format As TextDataFormat, Optional retries As Integer = 4) As (Result As Boolean, ErrorMessage As String)
            If String.IsNullOrEmpty(text) Then Return (False, "There is no text to copy.")
            Try
                Dim data = New DataObject()
                data.SetText(text, format)
                Global.System.Windows.Forms.Clipboard.SetDataObject(data, True, Math.Max(1, retries), 100)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
            Return (True, Nothing)
        End Function

#End Region

#Region " Files and directories "

        ''' <summary> Writes the text to a file, replacing it. </summary>
        <Extension>
        Public Function ToFile(text As String, fileName As String) As (Result As Boolean, ErrorMessage As String)
            Try
                Global.System.IO.File.WriteAllText(fileName, text)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
            Return (True, Nothing)
        End Function

        ''' <summary> The whole text of a file; Nothing and the error when it can't be read. </summary>
        <Extension>
        Public Function LoadAsString(fileName As String) As (Result As String, ErrorMessage As String)
            Try
                Return (Global.System.IO.File.ReadAllText(fileName), Nothing)
            Catch ex As Exception
                Return (Nothing, ex.Message)
            End Try
        End Function

        <Extension>
        Public Function ExistsOnDisk(fileName As String) As (Result As Boolean, ErrorMessage As String)
            If IsEmpty(fileName, True) Then Return (False, "No file name was given.")
            Return IO.File.Exists(fileName)
        End Function

        <Extension>
        Public Function DirectoryExistsOnDisk(path As String) As (Result As Boolean, ErrorMessage As String)
            If IsEmpty(path, True) Then Return (False, "No path was given.")
            Return IO.Directory.Exists(path)
        End Function

        ''' <summary> Creates the directory and its parents; Created is True also when it existed already. </summary>
        <Extension>
        Public Function CreateDirectory(path As String) As (Created As Boolean, Existed As Boolean, Path As String)
            If IsEmpty(path, True) Then Return (False, False, path)
            Dim result = IO.Directory.Create(path)
            Return (result.Result, result.ExistingItem, path)
        End Function

        ''' <summary> Deletes the file (a missing file counts as deleted), or sends it to the recycle bin. </summary>
        <Extension>
        Public Function DeleteFromDisk(fileName As String, Optional toRecycleBin As Boolean = False) As (Result As Boolean, ErrorMessage As String)
            If IsEmpty(fileName, True) Then Return (False, "No file name was given.")
            If Not toRecycleBin OrElse Not IO.File.Exists(fileName).Result Then Return IO.File.Delete(fileName)
            Try
                My.Computer.FileSystem.DeleteFile(fileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
            Return (True, Nothing)
        End Function

        <Extension>
        Public Function DeleteDirectoryFromDisk(path As String, Optional toRecycleBin As Boolean = False) As (Result As Boolean, ErrorMessage As String)
            If IsEmpty(path, True) Then Return (False, "No path was given.")
            Return IO.Directory.Delete(path, toRecycleBin)
        End Function

        ''' <summary> Whether the file exists and its length in bytes. </summary>
        <Extension>
        Public Function SizeOnDisk(fileName As String) As (Exists As Boolean, Bytes As Long)
            If Not ExistsOnDisk(fileName).Result Then Return (False, 0)
            Try
                Return (True, New Global.System.IO.FileInfo(fileName).Length)
            Catch
                Return (False, 0)
            End Try
        End Function

        ''' <summary> Opens the directory in the system's file manager. </summary>
        <Extension>
        Public Function ExploreDirectory(path As String, Optional preSelect As Boolean = False) As (Result As Boolean, ErrorMessage As String)
            If IsEmpty(path, True) Then Return (False, "No path was given.")
            Return IO.Directory.Explore(path, preSelect)
        End Function

        ''' <summary> Number of files in the directory and below it (with the default search options when none are given). </summary>
        <Extension>
        Public Function GetFileCount(path As String, Optional options As IO.Directory.SearchOptions = Nothing) As Long
            Return IO.Directory.GetFileCount(path, If(options, IO.Directory.SearchOptions.DefaultOptions))
        End Function

        <Extension>
        Public Function GetFiles(path As String, options As IO.Directory.SearchOptions) As IO.Directory.FileItems
            Return IO.Directory.GetFiles(path, options)
        End Function

        ''' <summary> The file name of a path, with its extension. </summary>
        <Extension>
        Public Function GetFileName(path As String) As String
            Return Global.System.IO.Path.GetFileName(path)
        End Function

        ''' <summary> The file name of a path, without its extension. </summary>
        <Extension>
        Public Function GetFileNameWithoutExtension(path As String) As String
            Return Global.System.IO.Path.GetFileNameWithoutExtension(path)
        End Function

        ''' <summary> The path with its extension replaced ("jso" or ".jso"). </summary>
        <Extension>
        Public Function ChangeExtension(path As String, extension As String) As String
            Return Global.System.IO.Path.ChangeExtension(path, extension)
        End Function

        ''' <summary> The last part of a path: "C:\Data\Logs\" gives "Logs". </summary>
        <Extension>
        Public Function GetLastPath(path As String) As String
            If path Is Nothing Then Return Nothing
            Dim trimmed = path.TrimEnd("\"c, "/"c)
            Return trimmed.Substring(trimmed.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

#End Region

    End Module

End Namespace
