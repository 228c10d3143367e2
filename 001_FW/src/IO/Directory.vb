Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text.RegularExpressions

Imports FW.Win32

Imports FW.ExtensionMethods

Imports Newtonsoft.Json

Namespace IO

    ''' <summary> Class for operations with directories. </summary>
    <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory")>
    Public NotInheritable Class Directory

        ''' <summary> Enables searching for files in a directory. </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Class RecurseDirectoryInfo

            Public Name As String

            ''' <summary>
            ''' Raised once per subdirectory, with its full path, before that subdirectory is
            ''' scanned.
            ''' </summary>
            Public Event ScannedDirectory(name As String)

            ''' <summary>
            ''' Visual Basic only allows RaiseEvent inside the declaring class, so the shared
            ''' scanners raise the event through this method.
            ''' </summary>
            Public Sub EventScannedDirectory(name As String)
                RaiseEvent ScannedDirectory(name)
            End Sub

        End Class

        ''' <summary> Search options for file / directory scanning. </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.SearchOptions")>
        Public Class SearchOptions
            ''' <summary>
            ''' Filters read by GetFiles, GetFileCount and EnumerateGetFiles. An instance left at
            ''' its initial values searches recursively and accepts every name.
            ''' </summary>
            Public Sub New(searchPattern As String, searchOption As SearchOption, searchMaximumDepth As Integer)
                SearchPatternRegEx = searchPattern
                Me.SearchOption = searchOption
                MaximumDepth = searchMaximumDepth
            End Sub

            Public Sub New(searchPattern As String, searchOption As SearchOption)
                SearchPatternRegEx = searchPattern
                Me.SearchOption = searchOption
            End Sub

            Public Sub New(searchPattern As String)
                SearchPatternRegEx = searchPattern
            End Sub

            Public Sub New()
            End Sub

            ''' <summary>
            ''' Entries are upper-case because names are upper-cased before an exact comparison.
            ''' Recursive scans also use this list to skip directories with these names.
            ''' </summary>
            Public Property SystemFiles As String() = {"PAGEFILE.SYS", "BOOTMGR", "HIBERFIL.SYS", "SWAPFILE.SYS", "XMLSERIALIZERS.DLL"}
            ''' <summary>
            ''' ".*" is a special value: the scanners compare against this exact string and skip
            ''' regex evaluation when it matches.
            ''' </summary>
            Public Property SearchPatternRegEx As String = ".*"

            Public Property SearchOption As SearchOption = SearchOption.AllDirectories

            ''' <summary>
            ''' Defaults to RegexOptions.None, so the presets below are case-sensitive.
            ''' "\.(png|jpg|gif|bmp)$" misses "PHOTO.JPG" unless IgnoreCase is added here.
            ''' </summary>
            Public Property SearchPatternRegExOptions As RegexOptions

            ''' <summary>
            ''' 0 means no depth limit.
            ''' </summary>
            Public Property MaximumDepth As Integer = 0

            ''' <summary>
            ''' A value of 0 or less means no limit. Otherwise scans stop once this many files have
            ''' passed every filter.
            ''' </summary>
            <Category("Behavior")>
            <Description("")>
            <Browsable(True)>
            <DefaultValue(CLng(0))>
            Public Property MaximumFileCount As Long

            ''' <summary>
            ''' Takes effect only through GetInformationLevel, which is read once and then cached.
            ''' </summary>
            <Category("Behavior")>
            <Description("Determines whether standard attribute information is retrieved. Disabling this property results in approximately 25% performance increase.")>
            <Browsable(True)>
            <DefaultValue(False)>
            Public Property GetExtendedInformation As Boolean

            ''' <summary>
            ''' Compared with &gt;=, so a value of 1 excludes only zero-byte files.
            ''' </summary>
            <Category("Metadata")>
            <Description("Any files with a size under this value will be ignored. Set to 0 to disable.")>
            <Browsable(True)>
            <DefaultValue(1)>
            Public Property MinimumFilesize As Long
            ''' <summary>
            ''' Compared with &lt;=. Any value other than -1 is applied, so 0 keeps only zero-byte
            ''' files.
            ''' </summary>
            <Category("Metadata")>
            <Description("Any files with a size over this value will be ignored. Set to -1 to disable.")>
            <Browsable(True)>
            <DefaultValue(-1)>
            Public Property MaximumFilesize As Long = -1

            ''' <summary>
            ''' Ignore patterns are tested against the bare directory or file name, not the full
            ''' path. Nothing or an empty string disables them.
            ''' </summary>
            Public Property IgnoreDirectoryPatternRegEx As String = Nothing
            Public Property IgnoreDirectoryPatternRegExOptions As RegexOptions
            Public Property IgnoreFilePatternRegEx As String = Nothing
            Public Property IgnoreFilePatternRegExOptions As RegexOptions

            ''' <summary>
            ''' These two switches only affect the SearchOptions methods;
            ''' Directory.IsSystemDirectory always applies the list.
            ''' </summary>
            Public Property IgnoreSystemDirectories As Boolean = True
            Public Property IgnoreSystemFiles As Boolean = True

            ''' <summary>
            ''' The switch is checked first, so when IgnoreSystemDirectories is off even an empty
            ''' path returns False without throwing. Otherwise the whole upper-cased name must equal
            ''' an entry in Directory.SystemDirectories, so a bare name matches but a full path does
            ''' not.
            ''' </summary>
            Public Function IsSystemDirectory(path As String) As Boolean
                If Not IgnoreSystemDirectories Then Return False

                If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

                path = path.ToUpper(Globalization.CultureInfo.CurrentUICulture)

                For i As Integer = 0 To SystemDirectories.Count - 1
                    If path = SystemDirectories(i) Then Return True
                Next

                Return False
            End Function

            ''' <summary>
            ''' Same rule against SystemFiles: "pagefile.sys" upper-cases to "PAGEFILE.SYS" and
            ''' matches exactly.
            ''' </summary>
            Public Function IsSystemFile(path As String) As Boolean
                If Not IgnoreSystemFiles Then Return False

                If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

                path = path.ToUpper(Globalization.CultureInfo.CurrentUICulture)

                For i As Integer = 0 To SystemFiles.Count - 1
                    If path = SystemFiles(i) Then Return True
                Next

                Return False
            End Function

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property DefaultOptions As SearchOptions
                Get
                    ' Each preset returns a new instance, so a caller can change it without
                    ' affecting other callers.
                    Return New SearchOptions
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property DefaultOptionsTopLevelOnly As SearchOptions
                Get
                    Return New SearchOptions(".*", SearchOption.TopDirectoryOnly)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property ImageOptions As SearchOptions
                Get
                    Return New SearchOptions("\.(png|jpg|gif|bmp)$", SearchOption.AllDirectories)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property VideoOptions As SearchOptions
                Get
                    Return New SearchOptions("\.(avi|m4v|mkv|mp4|mpg|mpeg|mpe|mov|asf|wmv|ogm|vob|webm)$", SearchOption.AllDirectories)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property JsonOptions As SearchOptions
                Get
                    Return New SearchOptions("\.(jso|json)$", SearchOption.AllDirectories)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property LanguageOptions As SearchOptions
                Get
                    Return New SearchOptions("\.(afl)$", SearchOption.AllDirectories)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property SubtitlesOptions As SearchOptions
                Get
                    Return New SearchOptions("\.(sub|idx|srt|ssa|ass|pgs|sbv|sub)$", SearchOption.AllDirectories)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property SubtitlesOptionsTopLevelOnly As SearchOptions
                Get
                    Return New SearchOptions("\.(sub|idx|srt|ssa|ass|pgs|sbv|sub)$", SearchOption.TopDirectoryOnly)
                End Get
            End Property

            <System.Xml.Serialization.XmlIgnore>
            Public Shared ReadOnly Property TextOptions As SearchOptions
                Get
                    Return New SearchOptions("\.(txt)$", SearchOption.AllDirectories)
                End Get
            End Property

            Private _getInformationLevel As Constants.FINDEX_INFO_LEVELS?
            <Category("")>
            <Description("")>
            <Browsable(True)>
            <System.Xml.Serialization.XmlIgnore>
            Public ReadOnly Property GetInformationLevel As Constants.FINDEX_INFO_LEVELS
                Get
                    ' The level is computed on first read and cached. Changing
                    ' GetExtendedInformation after that has no effect on this instance.
                    If _getInformationLevel Is Nothing Then
                        If GetExtendedInformation AndAlso Environment.OSVersion.Version.Major >= 6 AndAlso Environment.OSVersion.Version.Minor >= 0 Then
                            _getInformationLevel = Constants.FINDEX_INFO_LEVELS.FindExInfoStandard
                        Else
                            ' FindExInfoBasic does not return short names, so FileNameAlternate
                            ' stays Nothing for items found at this level.
                            _getInformationLevel = Constants.FINDEX_INFO_LEVELS.FindExInfoBasic
                        End If
                    End If

                    Return _getInformationLevel.Value
                End Get
            End Property

        End Class

        ''' <summary> Collection of files from a directory search. </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems")>
        Public Class FileItems

            ''' <summary>
            ''' Set only by the scanners, through object initializers.
            ''' </summary>
            Protected Friend _basePath As String
            Private _Tag As Object

            ''' <summary> Individual files found during the search operation. </summary>
            Property Items As New List(Of FileItem)

            ''' <summary> Total size of all the files found during the search operation. </summary>
            Protected Friend _size As Long

            ''' <summary> Last error encountered while scanning with this file items collection. </summary>
            Protected Friend _lastError As [Error] = [Error].None

            ''' <summary> Base path which was scanned for files. </summary>
            <Category("")>
            <DefaultValue("")>
            <Description("")>
            <Browsable(True)>
            <System.Xml.Serialization.XmlIgnore>
            Public ReadOnly Property BasePath As String
                Get
                    Return _basePath
                End Get
            End Property

            ''' <summary> Use this property to store any custom data related to a specific file items collection. </summary>
            <Category("")>
            <DefaultValue(GetType(Object), Nothing)>
            <Description("")>
            <Browsable(True)>
            Public Property Tag As Object
                Set(value As Object)
                    _Tag = value
                End Set
                Get
                    Return _Tag
                End Get
            End Property

            ''' <summary>
            ''' Follows the ShouldSerialize naming convention, so an empty or missing Items list is
            ''' left out of serialized output.
            ''' </summary>
            Public Function ShouldSerializeItems() As Boolean
                Return Items IsNot Nothing AndAlso Items.Count > 0
            End Function

            ''' <summary> Total size of the files in bytes from the search operation. </summary>
            <System.Xml.Serialization.XmlIgnore>
            Public ReadOnly Property Size As Long
                Get
                    Return _size
                End Get
            End Property

            ''' <summary> Last error encountered while scanning with this file items collection.. </summary>
            <System.Xml.Serialization.XmlIgnore>
            Public ReadOnly Property LastError As [Error]
                Get
                    Return _lastError
                End Get
            End Property

            ''' <summary> Locates a file in the Items collection based on its filename. </summary>
            ''' <param name="fileName"> Filename and extension (without the path) to locate in the Items collection. </param>
            Public Function GetItemByFilename(fileName As String) As FileItem
                ' The comparison ignores case by upper-casing with CurrentUICulture. The first
                ' match in list order wins, so among equal names in different folders the earliest
                ' item is returned. A Nothing fileName throws NullReferenceException.
                fileName = fileName.ToUpper(Globalization.CultureInfo.CurrentUICulture)

                For i As Integer = 0 To Items.Count - 1
                    Dim item = Items(i)
                    If item.FileName.ToUpper(Globalization.CultureInfo.CurrentUICulture) = fileName Then Return item
                Next

                Return Nothing
            End Function

            ''' <summary> Removes the specified item from the collection. </summary>
            ''' <param name="item"> Item to remove from the collection. </param>
            ''' <param name="suppressIndexRecalculation"> 
            ''' Suppresses index recalculation when true.
            ''' This is useful if you intend to be removing many items and don't want to bog down performance for list that is more than a few hundred thousand items large.
            ''' Indexes are recalculated when calling .RecalculateIndexes.</param>
            Public Sub Remove(item As FileItem, Optional suppressIndexRecalculation As Boolean = False)
                ' Items that are not in the list are ignored, so _size is never reduced twice for
                ' the same item.
                If Not Items.Contains(item) Then Exit Sub

                ' Keeps _size in step with Items, so Size stays the sum of FileSize.
                _size -= item.FileSize
                Items.Remove(item)

                ' Each recalculation walks the whole list. With suppressIndexRecalculation set,
                ' Index values stay stale until RecalulateIndexes is called.
                If Not suppressIndexRecalculation Then RecalulateIndexes()
            End Sub

            ''' <summary>
            ''' Removes all the files matching the specified pattern from the results collection based on a supplied RegEx.
            ''' Parent directories are still represented in the results, even if the files have been removed.
            ''' </summary>
            ''' <param name="pattern"> Regular expression pattern to search files against. </param>
            ''' <returns> List of removed file names. </returns>
            Public Function Remove(pattern As String, matchPatternAgainstField As Field, Optional suppressIndexRecalculation As Boolean = False) As List(Of String)
                Dim expression As Regex

                Try
                    ' Matching ignores case and culture. An invalid pattern returns Nothing rather
                    ' than an empty list, so callers must test for Nothing.
                    expression = New Regex(pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
                Catch
                    Return Nothing
                End Try

                Dim removedItems As New List(Of String)
                Dim value As String

                ' Walking backwards keeps RemoveAt from shifting items that have not been visited
                ' yet.
                For i As Integer = Items.Count - 1 To 0 Step -1
                    Select Case matchPatternAgainstField
                        Case Field.Name : value = Items(i).Name
                        Case Field.Path : value = Items(i).Path
                        Case Field.PathAndFileName : value = Items(i).PathAndFilename
                        ' Any other Field value, including FileName, matches against the name with
                        ' its extension.
                        Case Else : value = Items(i).FileName
                    End Select

                    If expression.Match(value).Success Then
                        ' The returned list holds full paths, whichever field was matched.
                        removedItems.Add(Items(i).PathAndFilename)
                        _size -= Items(i).FileSize
                        Items.RemoveAt(i)
                    End If
                Next

                If Not suppressIndexRecalculation Then RecalulateIndexes()

                Return removedItems
            End Function

            ''' <summary>
            ''' Removes all the files matching the specified pattern from the results collection based on a supplied RegEx.
            ''' Parent directories are still represented in the results, even if the files have been removed.
            ''' </summary>
            ''' <param name="pattern"> Regular expression pattern to search files against.</param>
            ''' <returns> List of removed file names. </returns>
            Public Function Remove(pattern As String, Optional suppressIndexRecalculation As Boolean = False) As List(Of String)
                ' Matches against FileName, the name with its extension.
                Return Remove(pattern, Field.FileName, suppressIndexRecalculation)
            End Function

            ''' <summary> Individual file item returned from the file search. </summary>
            <DebuggerDisplay("{PathAndFileName}")>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItem")>
            Public Class FileItem

                ''' <summary>
                ''' Stays -1 until a scan or RecalulateIndexes places the item in a FileItems list.
                ''' </summary>
                Protected Friend _index As Integer = -1
                ''' <summary>
                ''' The JSON form is carried by these private fields. The public properties are
                ''' marked JsonIgnore, so each value is written once. _index has no attribute and is
                ''' not written.
                ''' </summary>
                <JsonProperty("Name")> Private _name As String = ""
                <JsonProperty("PathAndFilename")> Private _pathAndFilename As String = ""
                <JsonProperty("Drive")> Private _drive As String
                <JsonProperty("Path")> Private _path As String
                <JsonProperty("PathName")> Private _pathName As String
                <JsonProperty("FileName")> Private _fileName As String = ""
                <JsonProperty("FileNameAlternate")> Private _fileNameAlternate As String
                <JsonProperty("Extension")> Private _extension As String = ""
                <JsonProperty("ExtensionNoDot")> Private _extensionNoDot As String = ""
                <JsonProperty("FileSize")> Private _fileSize As Long
                <JsonProperty("CreationTime")> Private _creationTime As DateTime
                <JsonProperty("LastWriteTime")> Private _lastWriteTime As DateTime
                <JsonProperty("LastAccessTime")> Private _lastAccessTime As DateTime
                <JsonProperty("Attributes")> Private _attributes As System.IO.FileAttributes = System.IO.FileAttributes.Normal
                <JsonProperty("FolderDepth")> Protected Friend _folderDepth As Long
                <JsonProperty("IsFile")> Private _isFile As Boolean
                <JsonProperty("IsDirectory")> Private _isDirectory As Boolean

                Public Sub New()

                End Sub

                ''' <summary>
                ''' Reads the file from disk and throws if it is missing.
                ''' </summary>
                Public Sub New(file As String)
                    UpdateFromFile(file)
                End Sub

                ''' <summary> Call if trying to create an object from the API based on a FILE_DATA structure. </summary>
                Friend Sub New(basePath As String, fileData As Win32.Structures.WIN32_FIND_DATA)
                    ' Built from raw find data. basePath is the folder being scanned, so
                    ' PathAndFilename is basePath joined with the entry name.
                    _name = System.IO.Path.GetFileNameWithoutExtension(fileData.cFileName)
                    _pathAndFilename = System.IO.Path.Combine(basePath, fileData.cFileName)
                    _path = basePath

                    'drive
                    If basePath.Length > 3 Then
                        If basePath.Substring(1, 1) = ":" Then
                            _drive = basePath.Substring(0, 3)
                            _pathName = basePath.Substring(3)
                        Else
                            If basePath.Substring(1, 1) = ":" Then
                                _pathName = basePath.Substring(3)
                            Else
                                _pathName = basePath
                            End If
                        End If
                    Else
                        _pathName = basePath
                    End If

                    _fileName = fileData.cFileName
                    ' An empty short name is stored as Nothing, which FileNameAlternate reports as
                    ' not found.
                    _fileNameAlternate = If(fileData.cAlternate.IsNotEmpty, fileData.cAlternate, Nothing)
                    _extension = System.IO.Path.GetExtension(fileData.cFileName)
                    _extensionNoDot = _extension.RemoveIfStartsWith(".")
                    ' Same split size as in the scanners: high = 1 and low = 5 give 4,294,967,301
                    ' bytes. The high half is widened to Long before multiplying so the product
                    ' cannot overflow.
                    _fileSize = (CType(fileData.nFileSizeHigh, Long) * 4294967296L) + fileData.nFileSizeLow
                    ' FromFileTime throws for out-of-range values. A bad timestamp then leaves the
                    ' default DateTime instead of losing the whole item.
                    Try : _creationTime = DateTime.FromFileTime(fileData.ftCreationTime) : Catch : End Try
                    Try : _lastWriteTime = DateTime.FromFileTime(fileData.ftLastWriteTime) : Catch : End Try
                    Try : _lastAccessTime = DateTime.FromFileTime(fileData.ftLastAccessTime) : Catch : End Try
                    Try : _attributes = CType(fileData.dwFileAttributes, System.IO.FileAttributes) : Catch : End Try

                    ' _isFile and _isDirectory are always opposites, both taken from the Directory
                    ' attribute bit.
                    _isFile = Not ((_attributes And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory)
                    _isDirectory = (_attributes And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory
                End Sub

                ''' <summary>
                ''' Index of the file in the Directory.FileItems.Items collection.
                ''' </summary>
                <System.Xml.Serialization.XmlIgnore>
                Public ReadOnly Property Index As Integer
                    Get
                        Return _index
                    End Get
                End Property

                ''' <summary> File or directory name (does not include the extension). </summary>
                <Category("")>
                <DefaultValue("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property Name As String
                    Get
                        Return _name
                    End Get
                End Property

                ''' <summary> Path (including the root) of the scanned file.</summary>
                <Category("")>
                <DefaultValue("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property PathAndFilename As String
                    Get
                        Return _pathAndFilename
                    End Get
                End Property

                ''' <summary> The drive containing this file or path. </summary>
                <JsonIgnore()>
                Public ReadOnly Property Drive As String
                    Get
                        Return _drive
                    End Get
                End Property

                ''' <summary> Full path name of the file. Does not include the filename itself.</summary>
                <Category("")>
                <DefaultValue("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property Path As String
                    Get
                        Return _path
                    End Get
                End Property

                ''' <summary> The path segment of this file excluding the root drive. </summary>
                <JsonIgnore()>
                Public ReadOnly Property PathName As String
                    Get
                        Return _pathName
                    End Get
                End Property

                ''' <summary> Filename with extension (does not include the path). </summary>
                <Category("")>
                <DefaultValue("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property FileName As String
                    Get
                        Return _fileName
                    End Get
                End Property

                ''' <summary> Alternative filename (not long) scanned. Returns null if not found. </summary>
                <Category("")>
                <DefaultValue(GetType(String), Nothing)>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property FileNameAlternate As String
                    Get
                        Return _fileNameAlternate
                    End Get
                End Property

                ''' <summary> File extension (including the dot); for directories this is an empty string. </summary>
                <Category("")>
                <DefaultValue("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property Extension As String
                    Get
                        Return _extension
                    End Get
                End Property

                ''' <summary> File extension (excluding the dot); for directories this is an empty string. </summary>
                <Category("")>
                <DefaultValue("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property ExtensionNoDot As String
                    Get
                        Return _extensionNoDot
                    End Get
                End Property

                ''' <summary> Size of the file in bytes. </summary>
                <Category("")>
                <DefaultValue(CLng(0))>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property FileSize As Long
                    Get
                        Return _fileSize
                    End Get
                End Property

                ''' <summary> Date when the file was created. </summary>
                <Category("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property CreationTime As DateTime
                    Get
                        Return _creationTime
                    End Get
                End Property

                ''' <summary> Date when the file was last modified. </summary>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property LastWriteTime As DateTime
                    Get
                        Return _lastWriteTime
                    End Get
                End Property

                ''' <summary> Date when the file was last accessed. </summary>
                <Category("")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property LastAccessTime As DateTime
                    Get
                        Return _lastAccessTime
                    End Get
                End Property

                ''' <summary> File attributes. </summary>
                <Category("")>
                <DefaultValue(GetType(FileAttributes), "Normal")>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property Attributes As System.IO.FileAttributes
                    Get
                        Return _attributes
                    End Get
                End Property

                ''' <summary>
                ''' Relative depth in the folder structure below the base path.
                ''' </summary>
                <DefaultValue(0)>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property FolderDepth As Long
                    Get
                        Return _folderDepth
                    End Get
                End Property

                ''' <summary> Determines if this item is a file. </summary>
                <Category("")>
                <DefaultValue(False)>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property IsFile As Boolean
                    Get
                        Return _isFile
                    End Get
                End Property

                ''' <summary> Determines if this item is a directory. </summary>
                <Category("")>
                <DefaultValue(False)>
                <Description("")>
                <Browsable(True)>
                <JsonIgnore()>
                Public ReadOnly Property IsDirectory As Boolean
                    Get
                        Return _isDirectory
                    End Get
                End Property

                ''' <summary> Determines if there was an error while trying to obtain information on the underlying file. </summary>
                <Category("Behavior")>
                <Description("Determines if there was an error while trying to obtain information on the underlying file.")>
                <Browsable(True)>
                <DefaultValue("")>
                Public ReadOnly Property ErrorGettingFileInfo As Boolean

                ''' <summary> Exception message while trying to obtain information on the underlying file. Null if no exception was encountered. </summary>
                <Category("Behavior")>
                <Description("")>
                <Browsable(True)>
                <DefaultValue(GetType(String), Nothing)>
                Public ReadOnly Property ErrorGettingFileInfoExceptionMessage As String

                Private _Tag As Object
                <Category("")>
                <Description("")>
                <Browsable(True)>
                Public Property Tag As Object
                    Set(value As Object)
                        _Tag = value
                    End Set
                    Get
                        Return _Tag
                    End Get
                End Property

                <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
                <Browsable(False)>
                Public Function ShouldSerializeTag() As Boolean
                    ' Leaves Tag out of serialized output when it is unset.
                    Return _Tag IsNot Nothing
                End Function

                ''' <summary> Creates an instance of the FileItem class based on the specified file path. </summary>
                ''' <param name="fileName"> File to create the FileItem object from. </param>
                Public Shared Function CreateFromFile(fileName As String) As FileItem
                    If fileName.IsEmpty Then Throw New ArgumentNullException(NameOf(fileName), $"{NameOf(fileName)} is null (Nothing in Visual Basic) or empty.")
                    ' A missing file throws ArgumentNullException here, the same type as for an
                    ' empty name.
                    If Not File.Exists(fileName).Result Then Throw New ArgumentNullException(NameOf(fileName), $"{NameOf(fileName)} does not exist.")

                    Return New FileItem(fileName)
                End Function

                ''' <summary>
                ''' Updates the properties in this FileItem object based on a provided file.
                ''' </summary>
                ''' <param name="fileName"> File to update the FileItem object from. </param>
                ''' <param name="ignoreIfNotExists"> Returns false instead of throwing an exception if set to true and the file is not found. </param>
                ''' <returns> Returns false if the file does not exist or an exception occurred while obtaining its information, true otherwise. </returns>
                Public Function UpdateFromFile(fileName As String, Optional ignoreIfNotExists As Boolean = False) As Boolean
                    If fileName.IsEmpty Then Throw New ArgumentNullException(NameOf(fileName), $"{NameOf(fileName)} is null (Nothing in Visual Basic) or empty.")
                    ' ignoreIfNotExists only affects the missing-file case; an empty name always
                    ' throws.
                    If Not File.Exists(fileName).Result Then
                        If Not ignoreIfNotExists Then Throw New ArgumentNullException(NameOf(fileName), $"{NameOf(fileName)} does not exist.")
                        Return False
                    End If

                    Dim fi As FileInfo

                    ' Only the FileInfo constructor is guarded. Exceptions from reading Length,
                    ' the times or Attributes below reach the caller.
                    Try
                        fi = New FileInfo(fileName)
                    Catch ex As Exception
                        _ErrorGettingFileInfo = True
                        _ErrorGettingFileInfoExceptionMessage = ex.Message
                        Return False
                    End Try

                    _name = System.IO.Path.GetFileNameWithoutExtension(fi.Name)
                    _pathAndFilename = fi.FullName
                    _path = fi.DirectoryName
                    ' Here _pathName holds the full folder path including the drive, unlike the
                    ' find-data constructor, which strips the drive.
                    _pathName = fi.DirectoryName
                    _fileName = fi.Name
                    _extension = fi.Extension
                    _extensionNoDot = _extension.RemoveIfStartsWith(".")
                    _fileSize = fi.Length
                    _creationTime = fi.CreationTime
                    _lastWriteTime = fi.LastWriteTime
                    _lastAccessTime = fi.LastAccessTime
                    _attributes = fi.Attributes

                    _isFile = Not ((_attributes And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory)
                    _isDirectory = (_attributes And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory

                    ' A successful refresh clears any error left by an earlier attempt.
                    _ErrorGettingFileInfo = False
                    _ErrorGettingFileInfoExceptionMessage = Nothing
                    Return True
                End Function

                ''' <summary>
                ''' Updates the properties in this FileItem object based on a provided file.
                ''' </summary>
                ''' <param name="ignoreIfNotExists"> Returns false instead of throwing an exception if set to true and the file is not found. </param>
                ''' <returns> Returns false if the file does not exist or an exception occurred while obtaining its information, true otherwise. </returns>
                Public Function UpdateFromFile(Optional ignoreIfNotExists As Boolean = False) As Boolean
                    ' Re-reads the file this item was built from; a missing file throws unless
                    ' ignoreIfNotExists is set.
                    Return UpdateFromFile(_pathAndFilename, ignoreIfNotExists)
                End Function

                ''' <summary>
                ''' Creates a mock FileItem object for the specified file used for testing.
                ''' </summary>
                Public Shared Function CreateMock(Optional file As String = Nothing) As FileItem
                    ' Builds a fixed item without touching the disk. The fixed tick values give
                    ' the same dates on every run.
                    Dim fi = New FileItem

                    If file.IsEmpty Then file = "D:\Files\MyFile.mp4"
                    fi._attributes = FileAttributes.Archive Or FileAttributes.Hidden
                    fi._creationTime = New DateTime(635288946370000000)
                    fi._drive = System.IO.Path.GetPathRoot(file)
                    fi._extension = System.IO.Path.GetExtension(file)
                    fi._extensionNoDot = System.IO.Path.GetExtension(file).RemoveIfStartsWith(".")
                    fi._fileName = System.IO.Path.GetFileName(file)
                    fi._fileSize = 4672321
                    fi._isFile = True
                    fi._lastAccessTime = New DateTime(635973319790000000)
                    fi._lastWriteTime = New DateTime(635629405080000000)
                    fi._name = System.IO.Path.GetFileNameWithoutExtension(file)
                    fi._path = System.IO.Path.GetDirectoryName(file)
                    fi._pathAndFilename = file
                    ' Removes the root from the folder, so "D:\Files" becomes "Files".
                    fi._pathName = fi._path.Replace(fi._drive, "")

                    Return fi
                End Function

            End Class

            ''' <summary>
            ''' Orders by Name, which excludes the extension, using culture-sensitive
            ''' String.CompareTo. isDecending negates the result to reverse the order.
            ''' </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_FileName")>
            Private Class FileItemSorter_FileName
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value = x.Name.CompareTo(y.Name)

                    If isDecending Then value *= -1
                    Return value
                End Function

            End Class

            ''' <summary>
            ''' StrCmpLogicalW compares runs of digits as numbers, so "file2" sorts before "file10".
            ''' It compares FileName, including the extension.
            ''' </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_FileNameNaturalSort")>
            Private Class FileItemSorter_FileNameNaturalSort
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value As Integer

                    If x IsNot Nothing AndAlso y IsNot Nothing Then
                        value = ShlWApi.UnsafeNativeMethods.StrCmpLogicalW(x.FileName, y.FileName)
                    Else
                        value = Comparer(Of String).Default.Compare(x.FileName, y.FileName)
                    End If

                    If isDecending Then value *= -1
                    Return value
                End Function

            End Class

            ''' <summary>
            ''' Compares Extension including the dot. Files without an extension have "" and come
            ''' first in ascending order.
            ''' </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_FileExtension")>
            Private Class FileItemSorter_FileExtension
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value = x.Extension.CompareTo(y.Extension)

                    If isDecending Then value *= -1
                    Return value
                End Function

            End Class

            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_FileSize")>
            Private Class FileItemSorter_FileSize
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value0 As Integer

                    If x.FileSize < y.FileSize Then
                        value0 = -1
                    ElseIf x.FileSize > y.FileSize Then
                        value0 = 1
                    End If

                    If isDecending Then value0 *= -1
                    Return value0
                End Function

            End Class

            ''' <summary>
            ''' DateTime.CompareTo orders by ticks.
            ''' </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_FileCreatedDate")>
            Private Class FileItemSorter_FileCreatedDate
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value0 = x.CreationTime.CompareTo(y.CreationTime)

                    If isDecending Then value0 *= -1
                    Return value0
                End Function

            End Class

            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_FileLastWrittenDate")>
            Private Class FileItemSorter_FileLastWrittenDate
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value0 = x.LastWriteTime.CompareTo(y.LastWriteTime)

                    If isDecending Then value0 *= -1
                    Return value0
                End Function

            End Class

            ''' <summary>
            ''' Compares the folder path only, so files in the same folder compare as equal.
            ''' </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.FileItemSorter_PathName")>
            Private Class FileItemSorter_PathName
                Implements IComparer(Of FileItem)

                Private isDecending As Boolean

                Public Sub New(isDecending As Boolean)
                    Me.isDecending = isDecending
                End Sub

                Public Sub New()
                End Sub

                Public Function Compare(x As FileItem, y As FileItem) As Integer Implements IComparer(Of FileItem).Compare
                    Dim value = x.Path.CompareTo(y.Path)

                    If isDecending Then value *= -1
                    Return value
                End Function

            End Class

            Private Shared sortStopwatch As Stopwatch

            ''' <summary> Sort the items in the collection. </summary>
            ''' <param name="mode"> Sort mode. </param>
            ''' <param name="isDecending"> Order of the sorted items. True for descending order, false otherwise. </param>
            ''' <returns> Returns a TimeSpan object with the time the sort operation took. </returns>
            Public Function Sort(mode As SortMode, isDecending As Boolean) As TimeSpan
                If sortStopwatch Is Nothing Then
                    sortStopwatch = New Stopwatch
                End If

                sortStopwatch.Restart()

                Select Case mode
                    ' List.Sort is not stable, so items that compare as equal may change their
                    ' relative order.
                    Case SortMode.FileName : Items.Sort(New FileItemSorter_FileName(isDecending))
                    Case SortMode.FileNameNatural : Items.Sort(New FileItemSorter_FileNameNaturalSort(isDecending))
                    Case SortMode.FileExtension : Items.Sort(New FileItemSorter_FileExtension(isDecending))
                    Case SortMode.FileSize : Items.Sort(New FileItemSorter_FileSize(isDecending))
                    Case SortMode.PathName : Items.Sort(New FileItemSorter_PathName(isDecending))
                    Case SortMode.FileCreated : Items.Sort(New FileItemSorter_FileCreatedDate(isDecending))
                    Case SortMode.FileLastWritten : Items.Sort(New FileItemSorter_FileLastWrittenDate(isDecending))
                    Case Else
                        ' The stopwatch is stopped before throwing so it is not left running.
                        sortStopwatch.Stop()
                        Throw New ArgumentException($"Unknown sort mode specified: {mode.ToString}", NameOf(mode))
                End Select

                sortStopwatch.Stop()
                Return sortStopwatch.Elapsed
            End Function

            ''' <summary> Sorts the items in the collection in ascending order. </summary>
            ''' <param name="mode"> Sort mode. </param>
            ''' <returns> Returns a TimeSpan object with the time the sort operation took. </returns>
            Public Function Sort(mode As SortMode) As TimeSpan
                Return Sort(mode, False)
            End Function

            ''' <summary> Sort by File Name in ascending order. </summary>
            ''' <returns> Returns a TimeSpan object with the time the sort operation took. </returns>
            Public Function Sort() As TimeSpan
                Return Sort(SortMode.FileName, False)
            End Function

            ''' <summary> Returns the full paths of all the files in the collection. </summary>
            Public Function AsListArray() As List(Of String)
                ' Capacity is preset to the item count to avoid regrowth; the order follows Items.
                Dim value As New List(Of String)(Items.Count)

                For i As Integer = 0 To Items.Count - 1
                    value.Add(Items(i).PathAndFilename)
                Next

                Return value
            End Function

            ''' <summary> Recalculates the index of all the items in the collection. </summary>
            Public Sub RecalulateIndexes()
                ' Sort does not call this, so after a sort Index still reflects the earlier order
                ' until this runs.
                For i As Integer = 0 To Items.Count - 1 Step +1
                    Items(i)._index = i
                Next
            End Sub

            ''' <summary> Displays files and size of the underlying collection. </summary>
            ''' <returns> Formatted output string representing the underlying collection. </returns>
            Public Overrides Function ToString() As String
                ' N0 uses the current culture's group separator. Under en-US, 1234 files totalling
                ' 5678901 bytes show as "Files: 1,234; Bytes: 5,678,901".
                Return $"Files: {Items.Count.ToString("N0")}; Bytes: {Size.ToString("N0")}"
            End Function

            ''' <summary> Criteria used when determining the sort order. </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.SortMode")>
            Public Enum SortMode
                FileName
                FileNameNatural
                FileExtension
                FileSize
                FileCreated
                FileLastWritten
                PathName
            End Enum

            ''' <summary> Determines which Field property from the FileItem class is used for a comparison operation. </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.Field")>
            Public Enum Field
                Name
                FileName
                Path
                PathAndFileName
            End Enum

            ''' <summary> Last error recorded while searching or manipulating this file items collection. </summary>
            <EditorBrowsable(EditorBrowsableState.Advanced)>
            <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.Directory.FileItems.Error")>
            Public Enum [Error]
                ''' <summary> No error recorded. </summary>
                None
                ''' <summary> Unknown error. Unspecified. </summary>
                Unknown
                ''' <summary> Error while processing a regular expression. </summary>
                RegularExpressionError
                ''' <summary> Error while processing a regular expression in ignore mode. </summary>
                RegularExpressionIgnoreError
                ''' <summary> Path does not exist when scanning for files. </summary>
                PathDoesNotExist
            End Enum

        End Class

        ''' <summary> Gets the pattern with which the System Directory behaviour is handled. </summary>
        Public Shared Property SystemDirectories() As String() = {"MSOCACHE", "RECYCLE.BIN", "$SYSRESET", "SYSTEM VOLUME INFORMATION", "$RECYCLE.BIN"}

        ''' <summary> Gets the specified search flags to be used with the FindFirstFileEx method for per-OS specificity. </summary>
        Private Shared _fIndexSearchFlags As Constants.FINDEX_SEARCH_FLAG

        ''' <summary>
        ''' Runs once, before Directory is first used. Every scan except ContainsDirectories passes
        ''' this flag to FindFirstFileEx.
        ''' </summary>
        Shared Sub New()
            If System.Environment.OSVersion.Version.Major >= 6 AndAlso System.Environment.OSVersion.Version.Minor >= 0 Then
                _fIndexSearchFlags = Constants.FINDEX_SEARCH_FLAG.FIND_FIRST_EX_LARGE_FETCH
            Else
                _fIndexSearchFlags = Constants.FINDEX_SEARCH_FLAG.FindExCaseInsensitive
            End If
        End Sub

        ''' <summary> Checks if a directory exists. </summary>
        ''' <param name="path"> Directory path to check for existence. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Exists(path As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

            Try
                ' Only an empty path throws; failures inside the check return (False, message).
                Return (System.IO.Directory.Exists(path), Nothing)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
        End Function

        ''' <summary> Checks if a directory is a valid directory.  </summary>
        ''' <param name="path"> Directory path to check if it is a directory or a file. </param>
        ''' <param name="quiet"> Suppresses exceptions if set to true; throws otherwise. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function IsDirectory(path As String, Optional quiet As Boolean = False) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

            If Not Exists(path).Result Then Return (False, "Path does not exist")

            Try
                Dim fi = New FileInfo(path)
                ' FileInfo also reads the attributes of a directory, so the Directory bit tells
                ' folders from files.
                Return ((fi.Attributes And System.IO.FileAttributes.Directory) <> 0, Nothing)
            Catch ex As Exception
                ' With quiet False, the failure is rethrown as IOException with the original as
                ' its inner exception.
                If Not quiet Then Throw New IOException(ex.Message, ex)
                Return (False, ex.Message)
            End Try
        End Function

        ''' <summary> Checks if a directory is writeable by the current application. </summary>
        ''' <param name="path">            Directory path to check. </param>
        ''' <param name="applicationName"> Application name to place in the test file. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function IsWriteable(path As String, applicationName As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If applicationName.IsEmpty Then Throw New ArgumentNullException(NameOf(applicationName), $"{NameOf(applicationName)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result Then Throw New DirectoryNotFoundException($"{NameOf(path)} does not exist.")

            ' The probe file has a fixed name, so two concurrent checks on one folder use the same
            ' file.
            Dim filename = System.IO.Path.Combine(path, "writeable.test")

            ' A leftover probe from an earlier run is removed first. File.Delete clears read-only
            ' and accepts a missing file.
            File.Delete(filename)

            Try
                ' Creating and writing the file proves write access. The probe is deleted again
                ' before success is reported.
                Using stream = System.IO.File.CreateText(filename)
                    stream.WriteLine($"This is a test by {applicationName} to see if this path is writeable.{Environment.NewLine}{Environment.NewLine}This file should ordinarily be deleted after the test, but for some reason{Environment.NewLine}it wasn't, so feel free to delete it manually. Sorry!")
                    stream.Flush()
                End Using

                System.Windows.Forms.Application.DoEvents()
                File.Delete(filename)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            ' Success carries an empty string as the message.
            Return (True, "")
        End Function

        ''' <summary> Determines if a directory belongs to system directories on the specified volume. </summary>
        ''' <param name="path"> Path to check or the Path Last Part of a directory. </param>
        ''' <returns> Returns true if the path is a system directory, false otherwise. </returns>
        Public Shared Function IsSystemDirectory(path As String) As (Result As Boolean, ErrorMessage As String)
            If path Is Nothing OrElse path.Length = 0 Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' A path containing a separator is first passed through GetLastPath; the comparison
            ' below is against bare folder names.
            If path.Contains("\") OrElse path.Contains("/") Then path = (path.GetLastPath())
            ' Entries in SystemDirectories are upper-case and are compared exactly after this
            ' upper-casing.
            path = path.ToUpper(Globalization.CultureInfo.CurrentCulture)

            For i As Integer = 0 To SystemDirectories.Count - 1
                If path = SystemDirectories(i) Then Return (True, Nothing)
            Next i

            Return (False, Nothing)
        End Function

        ''' <summary> Determines if a directory is empty of files and/or subdirectories.  </summary>
        ''' <param name="path"> Directory path to look for files or subdirectories in. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function IsEmpty(path As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result Then Throw New DirectoryNotFoundException($"{NameOf(path)} does not exist.")
            Dim di As String()

            Try
                'First check for files to terminate early on any found files...
                di = System.IO.Directory.GetFiles(path)
                If di.Length > 0 Then Return (False, Nothing)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            'No files found; now check for directories which will typically be processed a lot faster...
            Try
                di = System.IO.Directory.GetDirectories(path)
                If di.Length = 0 Then Return (True, Nothing)
                Return (False, Nothing)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
        End Function

        ''' <summary> Copies a directory from a one location to another. </summary>
        ''' <param name="sourcePath"> Directory to copy. </param>
        ''' <param name="destinationPath"> Path to copy the directory to. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        ''' <exception cref="DirectoryNotFoundException"> Thrown when the specified directory is not found. </exception>
        Public Shared Function Copy(sourcePath As String, destinationPath As String) As (Result As Boolean, ErrorMessage As String)
            If sourcePath.IsEmpty Then Throw New ArgumentNullException(NameOf(sourcePath), $"{NameOf(sourcePath)} is null (Nothing in Visual Basic) or empty.")
            If destinationPath.IsEmpty Then Throw New ArgumentNullException(NameOf(destinationPath), $"{NameOf(destinationPath)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(sourcePath).Result Then Throw New DirectoryNotFoundException($"{sourcePath} does not exist.")

            Try
                ' Same UI options as File.Copy: error dialogs may appear, and cancelling one
                ' returns without throwing.
                My.Computer.FileSystem.CopyDirectory(sourcePath, destinationPath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            Return (True, Nothing)
        End Function

        ''' <summary> Moves a directory to a new location. </summary>
        ''' <param name="sourcePath"> Path to move the directory from. </param>
        ''' <param name="destinationPath"> Path to move the directory to. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        ''' <exception cref="DirectoryNotFoundException"> Thrown when the specified directory is not found. </exception>
        Public Shared Function Move(sourcePath As String, destinationPath As String) As (Result As Boolean, ErrorMessage As String)
            If sourcePath.IsEmpty Then Throw New ArgumentNullException(NameOf(sourcePath), $"{NameOf(sourcePath)} is null (Nothing in Visual Basic) or empty.")
            If destinationPath.IsEmpty Then Throw New ArgumentNullException(NameOf(destinationPath), $"{NameOf(destinationPath)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(sourcePath).Result Then Throw New DirectoryNotFoundException($"{sourcePath} does not exist.")

            Try
                ' Roots are compared upper-cased, so "c:\a" and "C:\b" share the root "C:\".
                ' Directory.Move works only within one volume, so different roots take the
                ' copy-then-delete route.
                If System.IO.Path.GetPathRoot(sourcePath.ToUpper(Globalization.CultureInfo.CurrentCulture)) = System.IO.Path.GetPathRoot(destinationPath.ToUpper(Globalization.CultureInfo.CurrentCulture)) Then
                    System.IO.Directory.Move(sourcePath, destinationPath)
                Else
                    My.Computer.FileSystem.CopyDirectory(sourcePath, destinationPath)
                    ' Runs only after CopyDirectory returns without throwing, so a failed copy
                    ' leaves the source in place.
                    Dim deleted = Delete(sourcePath)
                    If Not deleted.Result Then Return (False, deleted.ErrorMessage)
                End If
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            Return (True, Nothing)
        End Function

        ''' <summary> Creates a new directory. </summary>
        ''' <param name="path"> Directory to be created. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Create(path As String) As (Result As Boolean, ExistingItem As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' An existing directory is left alone and reported through ExistingItem = True.
            If Exists(path).Result Then Return (True, True, Nothing)

            Try
                ' CreateDirectory also creates any missing parent folders.
                System.IO.Directory.CreateDirectory(path)
            Catch ex As Exception
                Return (False, False, ex.Message)
            End Try

            Return (True, Nothing, Nothing)
        End Function

        ''' <summary> Explores the specified location in the Windows Explorer. If path is a file, it will select the file in the location; otherwise it will simply open the directory in Windows Explorer. </summary>
        ''' <param name="path">       Location to open. </param>
        ''' <param name="preSelect">  Directory item to open. </param>
        ''' <returns> True if operation was successful, false otherwise. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Explore(path As String, Optional preSelect As Boolean = False) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result AndAlso Not File.Exists(path).Result Then Return (False, "The location does not exist.")

            Try
                If Not preSelect Then
                    ' Without preSelect, the path is handed to the shell, which opens the folder.
                    Process.Start(path)
                Else
                    ' The quotes keep a path containing spaces as a single argument to /select.
                    Process.Start("explorer.exe", $"/select, {Chr(34)}{path}{Chr(34)}")
                End If
            Catch ex As Exception
                ' Where the shell can't open it (Mono), the desktop's opener shows the folder.
                Return If(path.LaunchInBrowser().Result, (True, Nothing), (False, ex.Message))
            End Try

            Return (True, Nothing)
        End Function

        ''' <summary>
        ''' Deletes files from disk. This function handles any attribute issues which may prevent it from succeeding (eg. ReadOnly file).
        ''' </summary>
        ''' <param name="path">          Directory whose files and subdirectories are to be deleted. </param>
        ''' <param name="errorMessage"> Exception message if an error occurs while deleting the files. </param>
        ''' <returns> Returns -1 if the path does not exist or no file was deleted; otherwise returns the number of files deleted. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function DeleteFiles(path As String, Optional ByRef errorMessage As String = Nothing) As Integer
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result Then Return -1

            Dim result As Directory.FileItems
            ' index starts at -1 and is raised once per file, so n files leave it at n - 1 and the
            ' return below gives n. For example, 3 files leave index at 2 and return 3; with no
            ' files the result stays -1.
            Dim index = -1
            Dim subFolders As String()
            ' The subfolder list is read before anything is deleted. This call sits outside the
            ' Try, so an unreadable path throws here.
            subFolders = System.IO.Directory.GetDirectories(path)
            ' GetFiles with default options is recursive, so files inside subfolders are deleted
            ' in this first pass, before the folders themselves.
            result = GetFiles(path, SearchOptions.DefaultOptions)

            Try
                For i As Integer = 0 To result.Items.Count - 1
                    Dim item = result.Items(i)
                    If (item.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Dim fiAttrNorm = New FileInfo(item.PathAndFilename)
                        ' Setting Normal clears every attribute, not only ReadOnly.
                        fiAttrNorm.Attributes = FileAttributes.Normal
                    End If
                    File.Delete(item.PathAndFilename)
                    index += 1
                Next

                For i As Integer = 0 To subFolders.Count - 1
                    Dim s = subFolders(i)
                    Dim di = New DirectoryInfo(s)

                    If (di.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        ' A read-only folder is reset to Normal before Delete removes it together
                        ' with its contents.
                        di.Attributes = FileAttributes.Normal
                    End If

                    di = Nothing
                    Delete(s)
                Next
            Catch ex As Exception
                ' The first exception ends both loops. Items already deleted stay deleted, and the
                ' message goes to errorMessage.
                errorMessage = ex.Message
            End Try

            If index > -1 Then Return index + 1 Else Return index
        End Function

        ''' <summary> Deletes a directory from disk. </summary>
        ''' <param name="path">        Directory to be deleted. </param>
        ''' <param name="toRecycleBin"> True to send the directory to the recycle bin instead of permenantly deleting it, false otherwise. </param>
        ''' <param name="keepFolderItself"> True to keep the folder itself and delete its contents only, false otherwise. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Delete(path As String, toRecycleBin As Boolean, Optional keepFolderItself As Boolean = False) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

            Try
                If Exists(path).Result Then
                    If toRecycleBin Then
                        ' The recycle bin takes the whole folder; keepFolderItself then recreates
                        ' it empty at the same path.
                        My.Computer.FileSystem.DeleteDirectory(path, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

                        If keepFolderItself Then
                            Create(path)
                        End If
                    Else
                        ' Contents are cleared first so that read-only files do not block the
                        ' recursive Directory.Delete below.
                        DeleteFiles(path)
                        If Not keepFolderItself Then System.IO.Directory.Delete(path, True)
                    End If
                Else
                    ' Unlike File.Delete, a missing directory is reported as a failure.
                    Return (False, "The specified location does not exist.")
                End If
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            Return (True, Nothing)
        End Function

        ''' <summary> Deletes a directory from disk. </summary>
        ''' <param name="path">        Directory to be deleted. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Delete(path As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

            ' Deletes the folder and everything in it permanently.
            Return Delete(path, toRecycleBin:=False, keepFolderItself:=False)
        End Function

        ''' <summary>
        '''   Returns first next available path and filename baased on a name.
        ''' </summary>
        ''' <param name="path">             Path to scan.</param>
        ''' <param name="baseName">         Base name it so be used as a choice.</param>
        ''' <param name="replacementMask">  Replacement mask to be used when a question mark is encountered in the baseName.</param>
        Public Shared Function GetNextUniqueName(path As String, baseName As String, Optional replacementMask As String = " %index%") As (Result As String, Name As String, SuggestedIndex As Integer?)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If baseName.IsEmpty Then Throw New ArgumentNullException(NameOf(baseName), $"{NameOf(baseName)} is null (Nothing in Visual Basic) or empty.")

            Dim newFilename = System.IO.Path.Combine(path, baseName)
            Dim index = 1

            ' "?" marks where the number goes. With path "C:\Out" and baseName "Report?",
            ' "C:\Out\Report" is returned with SuggestedIndex Nothing if it is free. Otherwise
            ' "C:\Out\Report 1", "C:\Out\Report 2" and so on are tried. Exists is the directory
            ' check here, so only folders count as taken.
            If Not Exists(newFilename.Replace("?", "")).Result Then Return (newFilename.Replace("?", ""), GetLastPath(newFilename.Replace("?", "")), Nothing)

            newFilename = System.IO.Path.Combine(path, baseName).Replace("?", replacementMask.Replace("%index%", index.ToString))

            ' The first free index wins. With "Report 1" and "Report 3" present, "Report 2" is
            ' returned.
            While Exists(newFilename).Result
                index += 1
                newFilename = System.IO.Path.Combine(path, baseName).Replace("?", replacementMask.Replace("%index%", index.ToString))
            End While

            Return (newFilename, GetLastPath(newFilename), index)
        End Function

        ''' <summary>
        '''   Returns first next available path and filename based on a name, taking into consideration virtual place holders that don't yet exist on disk but are meant to be created.
        ''' </summary>
        ''' <param name="virtualOnDiskPaths">   Path of items to query not yet written to disk but eventually slated to be.</param>
        ''' <param name="path">                 Path to scan.</param>
        ''' <param name="baseName">             Base name it so be used as a choice.</param>
        ''' <param name="replacementMask">      Replacement mask to be used when a question mark is encountered in the baseName.</param>
        Public Shared Function GetNextUniqueName(
            virtualOnDiskPaths As List(Of String),
            path As String, baseName As String,
            Optional replacementMask As String = " %index%") _
            As (Result As String, Name As String, SuggestedIndex As Integer?)

            If baseName.IsEmpty Then Throw New ArgumentNullException(NameOf(baseName), $"{NameOf(baseName)} is null (Nothing in Visual Basic) or empty.")

            ' With no reserved paths, the marker is simply removed and the name trimmed, so
            ' "Report ?" becomes "Report".
            If virtualOnDiskPaths.IsEmpty() Then
                baseName = baseName.Replace("?", "").Trim
                Return (System.IO.Path.Combine(path, baseName), baseName, Nothing)
            End If

            Dim index = 1
            ' The mask is trimmed after substitution, so the default " %index%" inserts "1" with
            ' no space and "Report?" becomes "Report1". The disk is not checked here; only the
            ' reserved list counts.
            Dim name = baseName.Replace("?", replacementMask.Replace("%index%", index.ToString).Trim)
            Dim result = System.IO.Path.Combine(path, name)

            ' List.Contains compares whole strings exactly, so reserved paths must be built the
            ' same way and in the same case.
            While virtualOnDiskPaths.Contains(result)
                index += 1
                name = baseName.Replace("?", replacementMask.Replace("%index%", index.ToString).Trim)
                result = System.IO.Path.Combine(path, name)
            End While

            Return (result, name, index)
        End Function

        ''' <summary> Recursively process a directory and return its filenames on-by-one via a callback-based object.</summary>
        ''' <param name="path">      The path to process.</param>
        ''' <param name="callBack">  The <seealso cref="RecurseDirectoryInfo"/> object which contains a callback event handler with each file scanned.</param>
        Public Shared Function RecurseDirectory(path As String, callBack As RecurseDirectoryInfo) As List(Of String)
            Return RecurseDirectory(path, callBack, "*.*")
        End Function

        ''' <summary> Recursively process a directory and return its filenames on-by-one via a callback-based object.</summary>
        ''' <param name="path">           The path to process.</param>
        ''' <param name="callBack">       The <seealso cref="RecurseDirectoryInfo"/> object which contains a callback event handler with each file scanned.</param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search or an extension to filter.</param>
        Public Shared Function RecurseDirectory(path As String, callBack As RecurseDirectoryInfo, searchPattern As String) As List(Of String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If searchPattern.IsEmpty Then Throw New ArgumentNullException(NameOf(searchPattern), $"{NameOf(searchPattern)} is null (Nothing in Visual Basic) or empty. Set to *.* or another valid pattern.")

            ' 1024 is only an initial capacity; the list grows as needed.
            Dim dirs = New List(Of String)(1024)
            dirs = ProcessDirectory(path, dirs, searchPattern, callBack)
            Return dirs
        End Function

        ''' <summary> Recursively processes a directory and returns its complete filename list. </summary>
        ''' <param name="path">           Path to be processed. </param>
        ''' <param name="entries">        List of filenames. </param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search or an extension to filter. </param>
        ''' <param name="callback">       The <seealso cref="RecurseDirectoryInfo"/> object which contains a callback event handler with each file scanned. </param>
        Private Shared Function ProcessDirectory(path As String, entries As List(Of String), searchPattern As String, callback As RecurseDirectoryInfo) As List(Of String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If searchPattern.IsEmpty Then Throw New ArgumentNullException(NameOf(searchPattern), $"{NameOf(searchPattern)} is null (Nothing in Visual Basic) or empty. Set to *.* or another valid pattern.")
            If Not Exists(path).Result Then Return entries

            'Process the list of files found in the directory.
            Dim fileEntries As String()

            Try
                ' searchPattern is a wildcard for Directory.GetFiles, not a regex. A folder whose
                ' files cannot be listed is skipped together with all of its subfolders.
                fileEntries = System.IO.Directory.GetFiles(path, searchPattern)
            Catch
                Return entries
            End Try

            ' A folder's files are added before any of its subfolders are visited, in depth-first
            ' order.
            For i As Integer = 0 To fileEntries.Count - 1
                entries.Add(fileEntries(i))
            Next

            'At the end we process the sub-directories using recursion.
            Dim subdirEntries As String()
            ' This call is not guarded, so an exception here ends the whole recursion.
            subdirEntries = System.IO.Directory.GetDirectories(path)

            For i As Integer = 0 To subdirEntries.Count - 1
                Dim subdir = subdirEntries(i)
                ' The callback fires with the subfolder's full path before that subfolder is
                ' scanned.
                If callback IsNot Nothing Then callback.EventScannedDirectory(subdir)
                ProcessDirectory(subdir, entries, searchPattern, callback)
            Next

            Return entries
        End Function

        ''' <summary> Recursively process a directory and return its directories on-by-one via a callback-based object.</summary>
        ''' <param name="path">           The path to process.</param>
        ''' <param name="callBack">       The <seealso cref="RecurseDirectoryInfo"/> object which contains a callback event handler with each file scanned.</param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search or an extension to filter.</param>
        Public Shared Function RecurseDirectoryForDirectories(path As String, callback As RecurseDirectoryInfo, Optional searchPattern As String = "*.*") As List(Of String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If searchPattern.IsEmpty Then Throw New ArgumentNullException(NameOf(searchPattern), $"{NameOf(searchPattern)} is null (Nothing in Visual Basic) or empty. Set to *.* or another valid pattern.")

            Dim dirs = New List(Of String)()
            dirs = ProcessDirectoryForDirectories(path, dirs, searchPattern, callback)
            Return dirs
        End Function

        ''' <summary> Recursively processes a directory and return the its complete directory list.</summary>
        ''' <param name="path">           Path to be processed.</param>
        ''' <param name="entries">        Filename list.</param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search or an extension to filter.</param>
        ''' <param name="callBack">       The <seealso cref="RecurseDirectoryInfo"/> object which contains a callback event handler with each file scanned.</param>
        Private Shared Function ProcessDirectoryForDirectories(path As String, entries As List(Of String), searchPattern As String, callBack As RecurseDirectoryInfo) As List(Of String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If searchPattern.IsEmpty Then Throw New ArgumentNullException(NameOf(searchPattern), $"{NameOf(searchPattern)} is null (Nothing in Visual Basic) or empty. Set to *.* or another valid pattern.")

            Dim subdirEntries As String()

            Try
                subdirEntries = System.IO.Directory.GetDirectories(path)
            Catch ex As Exception
                ' A folder whose subfolders cannot be listed ends that branch; everything
                ' collected so far is kept.
                Return entries
            End Try

            For Each subdir In subdirEntries
                If callBack IsNot Nothing Then callBack.EventScannedDirectory(subdir)
                ProcessDirectoryForDirectories(subdir, entries, searchPattern, callBack)
                ' Each folder is added after all of its descendants, so for A containing B the
                ' list reads "A\B" and then "A".
                entries.Add(subdir)
            Next subdir

            Return entries
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="searchOptions">  Search options to use with the underlying query operation. </param>
        ''' <returns> Returns a Task that will hold a Directory.FileItems object with the search results. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFilesAsync(path As String, searchOptions As SearchOptions) As Task(Of FileItems)
            ' Runs the search on the thread pool; any exception surfaces when the task is awaited.
            Return Task.Run(Function() GetFiles(path, searchOptions))
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="path">  Path to search. </param>
        ''' <returns> Returns a Task that will hold a Directory.FileItems object with the search results. </returns>
        Public Shared Function GetFilesAsync(path As String) As Task(Of FileItems)
            Return Task.Run(Function() GetFiles(path, SearchOptions.DefaultOptions))
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="searchOptions"> Search options to use with the underlying query operation. </param>
        ''' <param name="path">    Path to search. </param>
        ''' <returns> Results of the search operation along with any exceptions encountered. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFiles(path As String, searchOptions As SearchOptions) As FileItems
            Dim index As Integer
            ' The results object is built before the argument checks, so even an early return
            ' carries BasePath.
            Dim results As New FileItems With {._basePath = path}
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If searchOptions Is Nothing Then Throw New ArgumentNullException(NameOf(searchOptions), $"{NameOf(searchOptions)} is null (Nothing in Visual Basic) or empty.")
            ' A missing path does not throw here. The caller gets empty results with LastError =
            ' PathDoesNotExist.
            If Not Exists(path).Result Then
                results._lastError = FileItems.[Error].PathDoesNotExist
                Return results
            End If
            ' Paths starting with \\ are treated as network paths and get no \\?\ prefix below.
            Dim isNetworkPath = path.StartsWith("\\", StringComparison.OrdinalIgnoreCase)
            Dim fullPath = path

            Dim patternRegex As Regex
            Try
                ' An invalid search pattern is passed on to the caller as an exception. Invalid
                ' ignore patterns below do not throw; they end the search with
                ' RegularExpressionIgnoreError and empty results.
                patternRegex = New Regex(searchOptions.SearchPatternRegEx, searchOptions.SearchPatternRegExOptions)
            Catch ex As Exception
                Throw ex
            End Try

            Dim ignoreFilesPatternRegEx As Regex = Nothing
            If searchOptions.IgnoreFilePatternRegEx.IsNotEmpty Then
                Try
                    ignoreFilesPatternRegEx = New Regex(searchOptions.IgnoreFilePatternRegEx, searchOptions.IgnoreFilePatternRegExOptions)
                Catch ex As Exception
                    results._lastError = FileItems.[Error].RegularExpressionIgnoreError
                    Return results
                End Try
            End If

            Dim ignoreDirectoryPatternRegEx As Regex = Nothing
            If searchOptions.IgnoreDirectoryPatternRegEx.IsNotEmpty Then
                Try
                    ignoreDirectoryPatternRegEx = New Regex(searchOptions.IgnoreDirectoryPatternRegEx, searchOptions.IgnoreDirectoryPatternRegExOptions)
                Catch ex As Exception
                    results._lastError = FileItems.[Error].RegularExpressionIgnoreError
                    Return results
                End Try
            End If

            ' A stack gives depth-first order, so Items come out in traversal order rather than
            ' sorted; call Sort for a defined order.
            Dim directoryStack = New Stack(Of String)()
            ' One buffer is reused for the first entry of every directory, and FindFirstFileEx
            ' overwrites it each time.
            Dim fileData = New Win32.Structures.WIN32_FIND_DATA() 'Initialize a new output buffer.
            directoryStack.Push(fullPath)
            Dim directoryDepth As Integer = 0

            While directoryStack.Count > 0
                Dim currentPath = directoryStack.Pop()

                ' A MaximumDepth of 0 means no limit. The check runs before directoryDepth is
                ' raised, and every file added from this directory carries the raised value in
                ' _folderDepth.
                If searchOptions.MaximumDepth <> 0 AndAlso directoryDepth >= searchOptions.MaximumDepth Then Exit While
                directoryDepth += 1

                'Prepare the path to be searched by using the appropriate prefix.
                Dim searchPath = If(Not isNetworkPath, $"\\?\{currentPath}\*", $"{currentPath}\*")

                Using handle = Kernel32.UnsafeNativeMethods.FindFirstFileEx( 'Get a handle for our search operation
                    searchPath, 'Path for which to open the handle.
                    searchOptions.GetInformationLevel, 'Level of information the function is to return about the file.
                    fileData, 'Output buffer in which to store the information about the searched files or directories.
                    Constants.FINDEX_SEARCH_OP.FindExSearchNameMatch, 'Search option; always look for a name match.
                    Nothing, 'Reserved and should be set to Nothing.
                    _fIndexSearchFlags
                )

                    ' A directory that cannot be opened, for example for lack of access, is
                    ' skipped silently along with everything below it.
                    If handle.IsInvalid Then Continue While

                    'Collect subdirectories for later scanning.
                    If searchOptions.SearchOption = SearchOption.AllDirectories AndAlso
                        fileData.cFileName <> "." AndAlso
                        fileData.cFileName <> ".." AndAlso
                        (fileData.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory AndAlso
                        Not searchOptions.IsSystemDirectory(fileData.cFileName) AndAlso
                        (ignoreDirectoryPatternRegEx Is Nothing OrElse
                         Not ignoreDirectoryPatternRegEx.IsMatch(fileData.cFileName)) Then
                        directoryStack.Push(System.IO.Path.Combine(path, fileData.cFileName))
                    End If

                    'Traverse all the files starting in a particular directory level.
                    Dim nextFile = New Win32.Structures.WIN32_FIND_DATA()
                    Dim pendingFirst = (fileData.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory

                    Do While pendingFirst OrElse Kernel32.UnsafeNativeMethods.FindNextFile(handle, nextFile)
                        If pendingFirst Then nextFile = fileData : pendingFirst = False
                        If handle.IsInvalid Then Continue Do
                        If nextFile.cFileName = "." OrElse nextFile.cFileName = ".." Then Continue Do

                        If searchOptions.SearchOption = SearchOption.AllDirectories Then
                            If (nextFile.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory Then
                                GoTo ProcessFileItem
                            Else 'should we scan this folder?
                                ' In a recursive scan a directory is also skipped when its name
                                ' appears in SystemFiles or matches the ignore pattern.
                                If searchOptions.IsSystemDirectory(nextFile.cFileName) OrElse searchOptions.IsSystemFile(nextFile.cFileName) OrElse ignoreDirectoryPatternRegEx IsNot Nothing AndAlso ignoreDirectoryPatternRegEx.IsMatch(nextFile.cFileName) Then Continue Do
                                directoryStack.Push(System.IO.Path.Combine(currentPath, nextFile.cFileName))
                                Continue Do
                            End If
                        Else
                            If (nextFile.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory Then
                                GoTo ProcessFileItem
                            Else
                                ' In a top-level scan, directories are neither listed nor
                                ' descended into.
                                Continue Do
                            End If
                        End If
ProcessFileItem:
                        If searchOptions.IsSystemFile(nextFile.cFileName) Then Continue Do
                        ' ".*" matches every file name, so the regex is not evaluated at all. Any
                        ' other pattern, even one with the same meaning, takes the slower branch
                        ' below.
                        If searchOptions.SearchPatternRegEx = ".*" Then 'Use the faster path
                            If (ignoreFilesPatternRegEx Is Nothing OrElse
                            Not ignoreFilesPatternRegEx.IsMatch(nextFile.cFileName)) Then
                                ' The size arrives as two 32-bit halves. Widening the high half to
                                ' Long before multiplying by 2^32 avoids overflow: high = 1 and
                                ' low = 5 give 4,294,967,301 bytes.
                                Dim fileItemSize = (CType(nextFile.nFileSizeHigh, Long) * 4294967296L) + nextFile.nFileSizeLow
                                ' A MinimumFilesize of 0 admits zero-byte files and a
                                ' MaximumFilesize of -1 removes the upper bound. Both bounds are
                                ' inclusive.
                                If fileItemSize >= searchOptions.MinimumFilesize AndAlso
                                (searchOptions.MaximumFilesize = -1 OrElse
                                fileItemSize <= searchOptions.MaximumFilesize) Then
                                    ' _index is set before index is raised, so indices start at 0
                                    ' and match each item's position in Items.
                                    results.Items.Add(New FileItems.FileItem(currentPath, nextFile) With {._index = index, ._folderDepth = directoryDepth})
                                    results._size += fileItemSize
                                    index += 1
                                End If
                            End If
                        Else
                            If (ignoreFilesPatternRegEx Is Nothing OrElse
                                Not ignoreFilesPatternRegEx.IsMatch(nextFile.cFileName)) AndAlso
                                patternRegex.IsMatch(nextFile.cFileName) Then
                                Dim fileItemSize = (CType(nextFile.nFileSizeHigh, Long) * 4294967296L) + nextFile.nFileSizeLow
                                If fileItemSize >= searchOptions.MinimumFilesize Then
                                    If searchOptions.MaximumFilesize = -1 OrElse fileItemSize <= searchOptions.MaximumFilesize Then
                                        results.Items.Add(New FileItems.FileItem(currentPath, nextFile) With {._index = index, ._folderDepth = directoryDepth})
                                        results._size += fileItemSize
                                        index += 1
                                    End If
                                End If
                            End If
                        End If

                        ' The cap counts only files that passed every filter. Exit While leaves
                        ' both loops at once, and the Using block still closes the search handle.
                        If searchOptions.MaximumFileCount > 0 AndAlso index >= searchOptions.MaximumFileCount Then Exit While
                    Loop
                End Using
            End While

            Return results
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="path">  Path to search. </param>
        ''' <returns> Results of the search operation along with any exceptions encountered. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFiles(path As String) As FileItems
            Return GetFiles(path, SearchOptions.DefaultOptions)
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search. </param>
        ''' <param name="searchOption">   Option on whether to perform a recursive scan or search only the top level directory. </param>
        ''' <returns> Results of the search operation along with any exceptions encountered. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFiles(path As String, searchPattern As String, searchOption As SearchOption) As FileItems
            ' searchPattern is a regular expression, not a wildcard. "\.txt$" selects text files,
            ' while "*" alone is an invalid regex and throws ArgumentException.
            Return GetFiles(path, New SearchOptions(searchPattern, searchOption))
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search. </param>
        ''' <returns> Results of the search operation along with any exceptions encountered. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFiles(path As String, searchPattern As String) As FileItems
            ' searchPattern is a regular expression here, so "*" alone throws ArgumentException;
            ' use ".*" to match everything.
            Return GetFiles(path, New SearchOptions(searchPattern))
        End Function

        ''' <summary>
        ''' Gets the files contained in the specified path.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' Note: This method offers a better performance in avoiding high-level .NET objects such as DirectoryInfo and FileSystemInfo, but requires Windows Vista or later for optimal performance.
        ''' </summary>
        ''' <param name="path">       Path to search. </param>
        ''' <param name="searchOption"> Option on whether to perform a recursive scan or search only the top level directory. </param>
        ''' <returns> Results of the search operation along with any exceptions encountered. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFiles(path As String, searchOption As SearchOption) As FileItems
            ' ".*" matches every name and takes the fast path in GetFiles.
            Return GetFiles(path, New SearchOptions(".*", searchOption))
        End Function

        ''' <summary>
        ''' Faster alternative to obtain files based on a pattern.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' </summary>
        ''' <param name="path">  Path to search. </param>
        ''' <param name="pattern"> Filename pattern to match against. </param>
        ''' <returns> Returns a Task that will hold a Directory.FileItems object with the search results. </returns>
        Public Shared Function GetFilesFastAsync(path As String, pattern As String) As Task(Of FileItems)
            Return Task.Run(Function() GetFilesFast(path, pattern))
        End Function

        ''' <summary>
        ''' Faster alternative to obtain files based on a pattern.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' </summary>
        ''' <param name="path">            Path to search. </param>
        ''' <param name="pattern">         Filename pattern to match against. </param>
        ''' <param name="limitFileCount"> If set to a value greater than 0, the process will stop at this number of results. </param>
        ''' <returns> Directory.FileItems object with the search results. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFilesFast(path As String, pattern As String, Optional limitFileCount As Long = 0, Optional minimumFilesize As Long = 1, Optional maximumFilesize As Long = -1) As FileItems
            Dim index As Integer
            Dim results As New FileItems With {._basePath = path}
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' An empty pattern matches every entry.
            If pattern.IsEmpty Then pattern = "*"
            ' A missing path returns empty results with LastError left at None, unlike GetFiles.
            If Not Exists(path).Result Then Return results

            Dim isNetworkPath = path.StartsWith("\\", StringComparison.OrdinalIgnoreCase)
            Dim fileData = New Win32.Structures.WIN32_FIND_DATA() 'Initialize a new output buffer.
            ' Same prefix rule as GetFiles. This search is not recursive: only the top level of
            ' path is read.
            Dim searchPath = If(Not isNetworkPath, $"\\?\{path}\", $"{path}\")
            ' pattern is a wildcard for FindFirstFileEx, not a regex. A leading * is added when it
            ' is missing, so "txt" becomes "*txt" and ".log" becomes "*.log".
            If Not pattern.StartsWith("*", StringComparison.OrdinalIgnoreCase) Then
                searchPath += "*"
            End If
            searchPath += pattern

            Using handle = Kernel32.UnsafeNativeMethods.FindFirstFileEx(
                searchPath, 'Path for which to open the handle.
                Constants.FINDEX_INFO_LEVELS.FindExInfoBasic, 'Level of information the function is to return about the file.
                fileData, 'Output buffer in which to store the information about the searched files or directories.
                Constants.FINDEX_SEARCH_OP.FindExSearchNameMatch, 'Search option; always look for a name match.
                Nothing, 'Reserved and should be set to Nothing.
                _fIndexSearchFlags
            )

                ' An invalid handle means nothing matched or the folder could not be opened.
                ' Either way the result is empty with LastError None.
                If handle.IsInvalid Then
                    results._lastError = FileItems.[Error].None
                    Return results
                End If

                If fileData.cFileName = "." OrElse fileData.cFileName = ".." Then GoTo GetNextItem
                ' Shifting the high half left by 32 gives the same value as multiplying by
                ' 4294967296: high = 2 and low = 0 give 8,589,934,592 bytes.
                Dim fileItemSize = (CType(fileData.nFileSizeHigh, Long) << 32) + fileData.nFileSizeLow
                If fileItemSize >= minimumFilesize AndAlso (maximumFilesize = -1 OrElse fileItemSize <= maximumFilesize) Then
                    ' Items from this search keep _folderDepth at 0. Because FindExInfoBasic is
                    ' used, no short name is returned and FileNameAlternate stays Nothing.
                    results.Items.Add(New FileItems.FileItem(path, fileData) With {._index = index})
                    results._size += fileItemSize
                    index += 1
                End If
GetNextItem:
                While Kernel32.UnsafeNativeMethods.FindNextFile(handle, fileData)
                    If handle.IsInvalid Then Exit While
                    If fileData.cFileName = "." OrElse fileData.cFileName = ".." Then Continue While
                    If (fileData.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory Then Continue While
                    fileItemSize = (CType(fileData.nFileSizeHigh, Long) << 32) + fileData.nFileSizeLow
                    If fileItemSize >= minimumFilesize AndAlso (maximumFilesize = -1 OrElse fileItemSize <= maximumFilesize) Then
                        results.Items.Add(New FileItems.FileItem(path, fileData) With {._index = index})
                        results._size += fileItemSize
                        index += 1
                        ' A limitFileCount of 0 means no limit. The check runs only after an item
                        ' has been added.
                        If limitFileCount > 0 AndAlso index >= limitFileCount Then Exit While
                    End If
                End While
            End Using

            Return results
        End Function

        ''' <summary>
        ''' Faster alternative to obtain files based on a pattern.
        '''
        ''' Note: Does not suppress errors and can throw UnAuthorizedPathAccess exceptions.
        ''' </summary>
        ''' <param name="path">  Path to search. </param>
        ''' <returns> Directory.FileItems object with the search results. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFilesFast(path As String) As FileItems
            ' The default minimum size of 1 leaves out zero-byte files.
            Return GetFilesFast(path, "*", 0, 1, -1)
        End Function

        ''' <summary> Returns a file count based on the specified options on the underlying directory. </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="searchOptions">  Search options to use with the underlying query operation. </param>
        ''' <returns> Returns a Task that will hold the total number of files. </returns>
        Public Shared Function GetFileCountAsync(path As String, searchOptions As SearchOptions) As Task(Of Long)
            Return Task.Run(Function() GetFileCount(path, searchOptions))
        End Function

        ''' <summary> Returns a file count based on the specified options on the underlying directory. </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="searchOptions">  Search options to use with the underlying query operation. </param>
        ''' <returns> Total number of files (not directories). </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFileCount(path As String, searchOptions As SearchOptions) As Long
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result Then Return 0
            ' A bare drive such as "C:" becomes "C:\". On its own, "C:" names the current
            ' directory of that drive, not its root.
            If path.EndsWith(":", StringComparison.OrdinalIgnoreCase) Then path = (path & "\")
            Dim isNetworkPath = path.StartsWith("\\", StringComparison.OrdinalIgnoreCase)
            Dim fullPath = If(isNetworkPath, path, path)
            Dim directoryStack = New Stack(Of String)()
            Dim result As Long
            Dim fileData = New Win32.Structures.WIN32_FIND_DATA()
            ' Regex errors are not caught here, so an invalid pattern throws ArgumentException to
            ' the caller. searchOptions is not checked for Nothing.
            Dim patternRegex = New Regex(searchOptions.SearchPatternRegEx, searchOptions.SearchPatternRegExOptions)
            Dim ignoreFilesPatternRegEx As Regex = Nothing
            If searchOptions.IgnoreFilePatternRegEx.IsNotEmpty Then ignoreFilesPatternRegEx = New Regex(searchOptions.IgnoreFilePatternRegEx, searchOptions.IgnoreFilePatternRegExOptions)
            Dim ignoreDirectoryPatternRegEx As Regex = Nothing
            If searchOptions.IgnoreDirectoryPatternRegEx.IsNotEmpty Then ignoreDirectoryPatternRegEx = New Regex(searchOptions.IgnoreDirectoryPatternRegEx, searchOptions.IgnoreDirectoryPatternRegExOptions)
            directoryStack.Push(fullPath)

            ' MaximumDepth is not consulted in this count; only SearchOption limits recursion.
            While directoryStack.Count > 0
                Dim currentPath = directoryStack.Pop()

                Using handle = Kernel32.UnsafeNativeMethods.FindFirstFileEx( 'Get a handle for our search operation
                    If(Not isNetworkPath, $"\\?\{currentPath}\*", $"{currentPath}\*"), 'Prepare the path to be searched by using the appropriate prefix.
                    searchOptions.GetInformationLevel, 'Level of information the function is to return about the file.
                    fileData, 'Output buffer in which to store the information about the searched files or directories.
                    Constants.FINDEX_SEARCH_OP.FindExSearchNameMatch, 'Search option; always look for a name match.
                    Nothing, 'Reserved and should be set to Nothing.
                    _fIndexSearchFlags
                )

                    If handle.IsInvalid Then Continue While
                    'Collect subdirectories for later scanning.

                    If searchOptions.SearchOption = SearchOption.AllDirectories AndAlso
                        fileData.cFileName <> "." AndAlso fileData.cFileName <> ".." AndAlso
                        (fileData.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory AndAlso
                        Not searchOptions.IsSystemDirectory(fileData.cFileName) AndAlso
                        (ignoreDirectoryPatternRegEx Is Nothing OrElse Not ignoreDirectoryPatternRegEx.IsMatch(fileData.cFileName)) Then
                        directoryStack.Push(System.IO.Path.Combine($"{path}\", fileData.cFileName))
                    End If

                    'Traverse all the files starting in a particular directory level.
                    Dim nextFile = New Win32.Structures.WIN32_FIND_DATA()
                    Dim pendingFirst = (fileData.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory

                    Do While pendingFirst OrElse Kernel32.UnsafeNativeMethods.FindNextFile(handle, nextFile)
                        If pendingFirst Then nextFile = fileData : pendingFirst = False
                        If handle.IsInvalid Then Continue Do
                        If nextFile.cFileName = "." OrElse nextFile.cFileName = ".." Then Continue Do

                        ' A directory entry never adds to the count. It is pushed for later
                        ' scanning only when the search is recursive and the directory is neither
                        ' a system directory nor ignored.
                        If (nextFile.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory Then
                            If searchOptions.SearchOption = SearchOption.AllDirectories AndAlso
                                Not searchOptions.IsSystemDirectory(nextFile.cFileName) AndAlso (ignoreDirectoryPatternRegEx Is Nothing OrElse Not ignoreDirectoryPatternRegEx.IsMatch(nextFile.cFileName)) Then
                                directoryStack.Push(System.IO.Path.Combine(currentPath, nextFile.cFileName))
                            End If

                            Continue Do
                        End If

                        ' Same filters as GetFiles, but only a counter is kept, so no FileItem
                        ' objects are built.
                        If searchOptions.IsSystemFile(nextFile.cFileName) Then Continue Do
                        If searchOptions.SearchPatternRegEx <> ".*" Then
                            If (ignoreFilesPatternRegEx Is Nothing OrElse Not ignoreFilesPatternRegEx.IsMatch(nextFile.cFileName)) AndAlso patternRegex.IsMatch(nextFile.cFileName) Then
                                Dim fileItemSize = (CType(nextFile.nFileSizeHigh, Long) * 4294967296L) + nextFile.nFileSizeLow
                                If fileItemSize >= searchOptions.MinimumFilesize AndAlso (searchOptions.MaximumFilesize = -1 OrElse fileItemSize <= searchOptions.MaximumFilesize) Then
                                    result += 1
                                End If
                            End If
                        Else 'Use the faster path
                            If (ignoreFilesPatternRegEx Is Nothing OrElse Not ignoreFilesPatternRegEx.IsMatch(nextFile.cFileName)) Then
                                Dim fileItemSize = (CType(nextFile.nFileSizeHigh, Long) * 4294967296L) + nextFile.nFileSizeLow
                                If fileItemSize >= searchOptions.MinimumFilesize AndAlso (searchOptions.MaximumFilesize = -1 OrElse fileItemSize <= searchOptions.MaximumFilesize) Then
                                    result += 1
                                End If
                            End If
                        End If

                        ' When MaximumFileCount is above 0 the count stops there, so the result
                        ' never exceeds it.
                        If searchOptions.MaximumFileCount > 0 AndAlso result >= searchOptions.MaximumFileCount Then Exit While
                    Loop
                End Using
            End While

            Return result
        End Function

        ''' <summary>
        ''' Returns a simple file count on the underlying directory based on the searchPattern. For more complex filtering, use GetFiles or GetFilesFast instead.
        ''' </summary>
        ''' <param name="path">  File path to check. </param>
        ''' <returns> Total number of files (not directories). </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetFileCount(path As String) As Long
            Return GetFileCount(path, SearchOptions.DefaultOptions)
        End Function

        ''' <summary>
        ''' Gets the directories contained in the specified path.
        ''' </summary>
        ''' <param name="path"> Path to search. </param>
        ''' <returns> List of directories. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetDirectories(path As String) As List(Of String)
            Return GetDirectories(path, True, "*.*", SearchOption.TopDirectoryOnly)
        End Function

        ''' <summary>
        ''' Gets the directories contained in the specified path.
        ''' </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="returnFullPath"> Returns the full directory path if set to true, returns only directory last part otherwise. </param>
        ''' <returns> List of directories. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetDirectories(path As String, returnFullPath As Boolean) As List(Of String)
            Return GetDirectories(path, returnFullPath, "*.*", SearchOption.TopDirectoryOnly)
        End Function

        ''' <summary>
        ''' Gets the directories contained in the specified path.
        ''' </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="returnFullPath"> Returns the full directory path if set to true, returns only directory last part otherwise. </param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search or an extension to filter. </param>
        ''' <returns> List of directories. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetDirectories(path As String, returnFullPath As Boolean, searchPattern As String) As List(Of String)
            Return GetDirectories(path, returnFullPath, searchPattern, SearchOption.TopDirectoryOnly)
        End Function

        ''' <summary>
        ''' Gets the directories contained in the specified path.
        ''' </summary>
        ''' <param name="path">           Path to search. </param>
        ''' <param name="returnFullPath"> Returns the full directory path if set to true, returns only directory last part otherwise. </param>
        ''' <param name="searchPattern">  The searchpattern. Use * alone for wildcard search or an extension to filter. </param>
        ''' <param name="searchOption">   Option on whether to perform a recursive scan or search only the top level directory. </param>
        ''' <returns> List of directories. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function GetDirectories(path As String, returnFullPath As Boolean, searchPattern As String, searchOption As SearchOption) As List(Of String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' searchPattern is a wildcard for Directory.GetDirectories; an empty value means every
            ' directory.
            If searchPattern.IsEmpty Then searchPattern = "*.*"

            ' A missing path returns Nothing, not an empty list. The last Win32 error is only
            ' written to the console.
            If Not path.DirectoryExistsOnDisk.Result Then
                Dim exception As String = New Win32Exception(Runtime.InteropServices.Marshal.GetLastWin32Error).Message
                Console.WriteLine($"GetDirectories Error: ""{exception}""; for path:{path}")
                Return Nothing
            End If

            Dim returnArray() As String
            Dim dirs = New List(Of String)

            Try
                ' Any listing error also returns Nothing.
                returnArray = System.IO.Directory.GetDirectories(path, searchPattern, searchOption)
            Catch
                Return Nothing
            End Try

            For i As Integer = 0 To returnArray.Count - 1
                Dim element = returnArray(i)

                ' With returnFullPath set, repeated entries are skipped. Otherwise the result of
                ' GetLastPath for each entry is stored.
                If returnFullPath Then
                    If Not dirs.Contains(element) Then dirs.Add(element)
                Else
                    If Not dirs.Contains(element) Then dirs.Add(GetLastPath(element))
                End If
            Next

            Return dirs
        End Function

        ''' <summary> Checks if a directory contains subdirectories. Does not include system directories. </summary>
        ''' <param name="path">  Path to search. </param>
        ''' <returns> Returns a Task that will result in true if the path contains directories, false otherwise. </returns>
        Public Shared Function ContainsDirectoriesAsync(path As String) As Task(Of Boolean)
            ' Runs on the thread pool; exceptions surface when the task is awaited.
            Return Task.Run(Function() ContainsDirectories(path))
        End Function

        ''' <summary> Checks if a directory contains subdirectories. Does not include system directories. </summary>
        ''' <param name="path"> Path to search. </param>
        ''' <returns> True if the path contains directories, false otherwise. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function ContainsDirectories(path As String) As Boolean
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' Unlike GetDirectories, a missing path throws here.
            If Not Exists(path).Result Then Throw New DirectoryNotFoundException($"{NameOf(path)} not found.")
            Dim isNetworkPath = path.StartsWith("\\", StringComparison.OrdinalIgnoreCase)
            Dim fileData = New Win32.Structures.WIN32_FIND_DATA() 'Initialize a new output buffer.

            Using handle = Kernel32.UnsafeNativeMethods.FindFirstFileEx( 'Get a handle for our search operation
                If(Not isNetworkPath, $"\\?\{path}\*", $"{path}\*"), 'Prepare the path to be searched by using the appropriate prefix.
                Constants.FINDEX_INFO_LEVELS.FindExInfoBasic, 'Always use FindExInfoBasic here as this is for compatibility with XP.
                fileData, 'Output buffer in which to store the information about the searched files or directories.
                Constants.FINDEX_SEARCH_OP.FindExSearchLimitToDirectories, 'Search option to list only directories.
                Nothing, 'Reserved and should be set to Nothing.
                Constants.FINDEX_SEARCH_FLAG.FIND_FIRST_EX_LARGE_FETCH
            )

                ' A path that cannot be opened reports no subdirectories instead of throwing.
                If handle.IsInvalid Then Return False
                ' The first entry is tested as well. Names in SystemDirectories never count here,
                ' whatever IgnoreSystemDirectories says on any SearchOptions.
                If fileData.cFileName <> "." AndAlso fileData.cFileName <> ".." AndAlso (fileData.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory AndAlso Not IsSystemDirectory(fileData.cFileName).Result Then Return True
                Dim anotherFileData = New Win32.Structures.WIN32_FIND_DATA()

                While Kernel32.UnsafeNativeMethods.FindNextFile(handle, anotherFileData)
                    If handle.IsInvalid Then Continue While
                    If anotherFileData.cFileName = "." OrElse anotherFileData.cFileName = ".." Then Continue While
                    If (anotherFileData.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory AndAlso Not IsSystemDirectory(anotherFileData.cFileName).Result Then Return True
                End While
            End Using

            Return False
        End Function

        ''' <summary> Removes read only attributes that may prevent the files in this directory from being moved, copied or deleted. </summary>
        ''' <param name="path">  Directory whose files are processed. </param>
        ''' <returns> Number of files whose read only attribute was removed. </returns>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function RemoveReadOnlyAttribute(path As String) As Integer
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result Then Throw New DirectoryNotFoundException($"{NameOf(path)} does not exist.")

            ' Scans recursively with default options, so files in subfolders are included and
            ' system directories are skipped.
            Dim result = GetFiles(path, SearchOptions.DefaultOptions)
            Dim count As Integer

            For i As Integer = 0 To result.Items.Count - 1
                Dim item = result.Items(i)

                If (item.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                    Dim fiAttrNorm As New FileInfo(item.PathAndFilename)
                    ' Uses the attributes captured during the scan and clears only the ReadOnly
                    ' bit, keeping all other bits.
                    fiAttrNorm.Attributes = item.Attributes And Not FileAttributes.ReadOnly
                    count += 1
                End If
            Next

            Return count
        End Function

        ''' <summary>
        ''' Lazy form of the GetFiles scan. Items are produced as the scan proceeds, so the caller
        ''' can stop early and no FileItems list is held. Because this is an iterator, the argument
        ''' checks run on the first MoveNext, not at the call.
        ''' </summary>
        Public Shared Iterator Function EnumerateGetFiles(path As String, searchOptions As SearchOptions) As IEnumerable(Of FileItems.FileItem)
            Dim index As Integer
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If searchOptions Is Nothing Then Throw New ArgumentNullException(NameOf(searchOptions), $"{NameOf(searchOptions)} is null (Nothing in Visual Basic) or empty.")
            ' A missing path yields no items and reports no error.
            If Not Exists(path).Result Then Exit Function
            Dim isNetworkPath = path.StartsWith("\\", StringComparison.OrdinalIgnoreCase)
            Dim fullPath = path
            Dim directoryStack = New Stack(Of String)()
            Dim directoryDepth As Integer = 0
            Dim fileData = New Win32.Structures.WIN32_FIND_DATA()
            ' Regex errors are not caught here; they surface from the first MoveNext.
            Dim patternRegex = New Regex(searchOptions.SearchPatternRegEx, searchOptions.SearchPatternRegExOptions)
            Dim ignoreFilesPatternRegEx As Regex = Nothing
            If searchOptions.IgnoreFilePatternRegEx.IsNotEmpty Then ignoreFilesPatternRegEx = New Regex(searchOptions.IgnoreFilePatternRegEx, searchOptions.IgnoreFilePatternRegExOptions)
            Dim ignoreDirectoryPatternRegEx As Regex = Nothing
            If searchOptions.IgnoreDirectoryPatternRegEx.IsNotEmpty Then ignoreDirectoryPatternRegEx = New Regex(searchOptions.IgnoreDirectoryPatternRegEx, searchOptions.IgnoreDirectoryPatternRegExOptions)
            directoryStack.Push(fullPath)

            While directoryStack.Count > 0
                Dim currentPath = directoryStack.Pop()

                If searchOptions.MaximumDepth <> 0 AndAlso directoryDepth >= searchOptions.MaximumDepth Then Exit While
                directoryDepth += 1

                ' If the consumer stops early, disposing the enumerator runs End Using and closes
                ' the open search handle.
                Using handle = Kernel32.UnsafeNativeMethods.FindFirstFileEx( 'Get a handle for our search operation
                    If(Not isNetworkPath, $"\\?\{currentPath}\*", $"{currentPath}\*"), 'Prepare the path to be searched by using the appropriate prefix.
                    searchOptions.GetInformationLevel, 'Level of information the function is to return about the file.
                    fileData, 'Output buffer in which to store the information about the searched files or directories.
                    Constants.FINDEX_SEARCH_OP.FindExSearchNameMatch, 'Search option; always look for a name match.
                    Nothing, 'Reserved and should be set to Nothing.
                    _fIndexSearchFlags
                )

                    If handle.IsInvalid Then Continue While
                    'Collect subdirectories for later scanning.

                    If searchOptions.SearchOption = SearchOption.AllDirectories AndAlso
                        fileData.cFileName <> "." AndAlso fileData.cFileName <> ".." AndAlso
                        (fileData.dwFileAttributes And FileAttributes.Directory) = FileAttributes.Directory AndAlso
                        Not searchOptions.IsSystemDirectory(fileData.cFileName) AndAlso
                        (ignoreDirectoryPatternRegEx Is Nothing OrElse Not ignoreDirectoryPatternRegEx.IsMatch(fileData.cFileName)) Then
                        directoryStack.Push(System.IO.Path.Combine(path, fileData.cFileName))
                    End If

                    'Traverse all the files starting in a particular directory level.
                    Dim nextFile = New Win32.Structures.WIN32_FIND_DATA()
                    Dim pendingFirst = (fileData.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory

                    Do While pendingFirst OrElse Kernel32.UnsafeNativeMethods.FindNextFile(handle, nextFile)
                        If pendingFirst Then nextFile = fileData : pendingFirst = False
                        If handle.IsInvalid Then Continue Do
                        If nextFile.cFileName = "." OrElse nextFile.cFileName = ".." Then Continue Do

                        If searchOptions.SearchOption = SearchOption.AllDirectories Then
                            If (nextFile.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory Then
                                GoTo ProcessFileItem
                            Else 'should we scan this folder?
                                ' The double negative reduces to this rule: skip the directory
                                ' when an ignore pattern exists and matches its name.
                                If searchOptions.IsSystemDirectory(nextFile.cFileName) OrElse searchOptions.IsSystemFile(nextFile.cFileName) OrElse Not (ignoreDirectoryPatternRegEx Is Nothing OrElse Not ignoreDirectoryPatternRegEx.IsMatch(nextFile.cFileName)) Then Continue Do
                                directoryStack.Push(System.IO.Path.Combine(currentPath, nextFile.cFileName))
                                Continue Do
                            End If
                        Else
                            If (nextFile.dwFileAttributes And FileAttributes.Directory) <> FileAttributes.Directory Then
                                GoTo ProcessFileItem
                            Else
                                Continue Do
                            End If
                        End If
ProcessFileItem:
                        If searchOptions.IsSystemFile(nextFile.cFileName) Then Continue Do
                        ' ".+" is treated like ".*" here, because no file name is empty.
                        If searchOptions.SearchPatternRegEx = ".*" OrElse searchOptions.SearchPatternRegEx = ".+" Then 'Use the faster path
                            If (ignoreFilesPatternRegEx Is Nothing OrElse Not ignoreFilesPatternRegEx.IsMatch(nextFile.cFileName)) Then
                                Dim fileItemSize As Long = (CType(nextFile.nFileSizeHigh, Long) * 4294967296L) + nextFile.nFileSizeLow

                                If fileItemSize >= searchOptions.MinimumFilesize AndAlso (searchOptions.MaximumFilesize = -1 OrElse fileItemSize <= searchOptions.MaximumFilesize) Then
                                    ' index is raised before the Yield, so the first item carries
                                    ' index 1. The count check below then compares the number of
                                    ' items already yielded.
                                    index += 1
                                    Yield New FileItems.FileItem(currentPath, nextFile) With {._index = index, ._folderDepth = directoryDepth}
                                End If
                            End If
                        Else
                            If (ignoreFilesPatternRegEx Is Nothing OrElse Not ignoreFilesPatternRegEx.IsMatch(nextFile.cFileName)) AndAlso
                                patternRegex.IsMatch(nextFile.cFileName) Then
                                Dim fileItemSize As Long = (CType(nextFile.nFileSizeHigh, Long) * 4294967296L) + nextFile.nFileSizeLow

                                If fileItemSize >= searchOptions.MinimumFilesize AndAlso
                                (searchOptions.MaximumFilesize = -1 OrElse
                                fileItemSize <= searchOptions.MaximumFilesize) Then
                                    index += 1
                                    Yield New FileItems.FileItem(currentPath, nextFile) With {._index = index, ._folderDepth = directoryDepth}
                                End If
                            End If
                        End If

                        ' Exit While ends the iterator, so nothing more is yielded once
                        ' MaximumFileCount is reached.
                        If searchOptions.MaximumFileCount > 0 AndAlso index >= searchOptions.MaximumFileCount Then Exit While
                    Loop
                End Using
            End While
        End Function

    End Class

End Namespace
