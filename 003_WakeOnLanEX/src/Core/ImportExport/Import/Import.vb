' Reads device lists from files in four formats and returns them in an ImportResult, whose Result
' stays OK unless a file yields no header or no list. Each format class implements IImport,
' returning an Information built in its constructor and doing all work in Perform. CSV and TSV
' stream the file row by row through a TextFieldParser: the header is turned into a map from known
' field names to column positions, then each data row becomes a new Device filled from the mapped
' columns. JSON and XML hand the whole file to a deserializer and copy the loaded devices as they
' are.
Imports FW.ExtensionMethods

Namespace Core.ImportExport.Import
    ''' <summary>
    ''' Import ViewModel: Result object.
    ''' </summary>
    <System.Xml.Serialization.XmlType("WoLEX.Core.ImportExport.Import.ImportResult")>
    Public Class ImportResult
        ''' <summary>
        ''' Starts as OK, so an importer only writes it on failure; Protected Friend lets the
        ''' importer classes set it while callers read it through the read-only Result.
        ''' </summary>
        Protected Friend _result As Enumerations.ImportResult = Enumerations.ImportResult.OK
        Protected Friend _devices As New List(Of Types.Device)

        Public ReadOnly Property Result As Enumerations.ImportResult
            Get
                Return _result
            End Get
        End Property

        ''' <summary>
        ''' Returns the same list object as _devices, not a copy, which is why the JSON and XML
        ''' importers can fill it through this property with AddRange.
        ''' </summary>
        Public ReadOnly Property Devices As List(Of Types.Device)
            Get
                Return _devices
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Import Format Engine: Comma-Separated Values
    ''' </summary>
    <System.Xml.Serialization.XmlType("Core.ImportExport.Import.CSV")>
    Public Class CSV
        Implements IImport

        ''' <summary>
        ''' Built once per instance and returned unchanged by GetInformation; Pools matches
        ''' requested extensions against its Extension.
        ''' </summary>
        Private _information As Information
        Sub New()
            _information = New Information("Comma-Separated Values", "csv")
        End Sub

        ' Returns information about the importer.
        Private Function GetInformation() As Information Implements IImport.Information
            Return _information
        End Function

        ' Performs the actual import.
        Private Function _Perform(filename As String) As ImportResult Implements IImport.Perform
            ' Build up a new import result object.
            Dim Result As New ImportResult()

            ' Prepare parser.
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename)
                ' Lines starting with "#" are skipped by the parser, and TextFieldParser ignores
                ' blank lines, so neither becomes a header or a device.
                parser.CommentTokens = New String() {"#"}
                parser.SetDelimiters(New String() {","})

                ' Read header.
                Dim header As String() = parser.ReadFields()
                ' ReadFields returns Nothing once no data is left, so an empty file or one holding
                ' only comments ends here with ErrorNotValid and no devices.
                If header Is Nothing OrElse header.Length = 0 Then
                    Result._result = Enumerations.ImportResult.ErrorNotValid
                    Return Result
                End If

                ' Create an index map from the header.
                Dim indexMap As New Dictionary(Of Enumerations.ImportExportField, Integer)
                ' Every field starts at 999, which stands for "column absent": an unmapped field
                ' matches only a value at position 999, so for rows of fewer than 1000 values its
                ' branch below is never taken.
                indexMap.Add(Enumerations.ImportExportField.Action, 999)
                indexMap.Add(Enumerations.ImportExportField.Mac, 999)
                indexMap.Add(Enumerations.ImportExportField.Name, 999)
                indexMap.Add(Enumerations.ImportExportField.Port, 999)
                indexMap.Add(Enumerations.ImportExportField.Group, 999)
                indexMap.Add(Enumerations.ImportExportField.Notes, 999)
                indexMap.Add(Enumerations.ImportExportField.Frontend, 999)
                indexMap.Add(Enumerations.ImportExportField.BroadcastAddress, 999)
                indexMap.Add(Enumerations.ImportExportField.Ip, 999)

                ' totalindex counts header columns from zero; fieldindex is reset for each data
                ' row, and a value is placed when the two positions agree.
                Dim totalindex As Integer, fieldindex As Integer
                For Each fieldHeader As String In header
                    ' Matching ignores case, so "MAC" and "mac" map the same field; unknown names
                    ' map nothing, and when a name repeats the later column wins because the
                    ' assignment overwrites.
                    Select Case fieldHeader.ToLower()
                        Case "action"
                            indexMap(Enumerations.ImportExportField.Action) = totalindex
                        Case "mac"
                            indexMap(Enumerations.ImportExportField.Mac) = totalindex
                        Case "name"
                            indexMap(Enumerations.ImportExportField.Name) = totalindex
                        Case "port"
                            indexMap(Enumerations.ImportExportField.Port) = totalindex
                        Case "group"
                            indexMap(Enumerations.ImportExportField.Group) = totalindex
                        Case "notes"
                            indexMap(Enumerations.ImportExportField.Notes) = totalindex
                        Case "frontend"
                            indexMap(Enumerations.ImportExportField.Frontend) = totalindex
                        Case "broadcastaddress"
                            indexMap(Enumerations.ImportExportField.BroadcastAddress) = totalindex
                        Case "ip"
                            indexMap(Enumerations.ImportExportField.Ip) = totalindex
                    End Select
                    ' Advanced for every column, known or not, so positions stay true to the file:
                    ' the header Name,MAC,Foo,Port gives Name 0, Mac 1 and Port 3, and values in
                    ' column 2 are dropped.
                    totalindex += 1
                Next

                ' Loop.
                Dim values As String()
                ' Each pass turns one data row into one device; a MalformedLineException from
                ' ReadFields is not caught here and leaves the method, with Using still closing
                ' the file.
                While (Not (parser.EndOfData))

                    ' Get the current line.
                    values = parser.ReadFields()
                    If values.IsEmpty() Then
                        Continue While
                    End If

                    ' Build device.
                    Dim d As Types.Device = New Types.Device()
                    ' Set before the columns are read, so a group column overrides it and
                    ' "IMPORTED" remains only when the file has no group column or the row is too
                    ' short to reach it.
                    d.General.Group = "IMPORTED"
                    ' Added for each row before any field is read, at Information severity.
                    d.History.AddItem("Imported from external file.", Types.DeviceClasses.History.Severities.Information)

                    ' Get items per field.
                    fieldindex = 0
                    ' A row shorter than the header leaves unreached properties at their Device
                    ' defaults, and values past the last mapped column match no field.
                    For Each value As String In values
                        ' The chain stops at the first field whose position equals fieldindex; the
                        ' action column matches here and sets nothing on the device.
                        If fieldindex = indexMap(Enumerations.ImportExportField.Action) Then
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Mac) Then
                            d.Network.MacID = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Name) Then
                            d.General.Name = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Port) Then
                            ' Val reads the leading number and yields 0 when there is none, so "9"
                            ' gives 9, "7abc" gives 7 and "" gives 0; CInt then rounds halves to
                            ' even and throws OverflowException for a number beyond Integer range.
                            d.Network.Port = CInt(Val(value))
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Group) Then
                            d.General.Group = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Notes) Then
                            d.General.Notes = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Frontend) Then
                            d.General.Frontend = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.BroadcastAddress) Then
                            d.Network.BroadcastAddress = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Ip) Then
                            d.Network.IP = value
                        End If
                        fieldindex += 1
                    Next

                    ' Add to the device list.
                    Result._devices.Add(d)
                End While
            End Using

            ' Return the result.
            Return Result
        End Function

    End Class


    ''' <summary>
    ''' Import Format Engine: JSON
    ''' </summary>
    <System.Xml.Serialization.XmlType("Core.ImportExport.Import.JSON")>
    Public Class Json
        Implements IImport

        Private _information As Information
        Public Sub New()
            _information = New Information("JSON", "json")
        End Sub

        ' Returns information about the importer.
        Private Function GetInformation() As Information Implements IImport.Information
            Return _information
        End Function

        ' Performs the actual import.
        Private Function _Perform(filename As String) As ImportResult Implements IImport.Perform
            ' Build up a new import result object.
            Dim result As New ImportResult()

            ' Deserialize json.
            Dim loaded As List(Of Types.Device) = FW.IO.File.Serializer.LoadJson(Of List(Of Types.Device))(filename, FW.IO.File.Serializer.SerializerOptions.None)
            ' Nothing from LoadJson is reported as ErrorNotValid with no devices; otherwise the
            ' loaded devices are added as they are, without the "IMPORTED" group or history entry
            ' the CSV and TSV importers give each device.
            If loaded Is Nothing Then
                result._result = Enumerations.ImportResult.ErrorNotValid
                Return result
            End If

            ' Add all devices.
            result.Devices.AddRange(loaded)

            ' Return
            Return result
        End Function
    End Class

    ''' <summary>
    ''' Import Format Engine: Tab-Separated Values
    ''' </summary>
    <System.Xml.Serialization.XmlType("Core.ImportExport.Import.TSV")>
    Public Class TSV
        Implements IImport

        Private _information As Information
        Public Sub New()
            _information = New Information("Tab-Separated Values", "tsv")
        End Sub

        ' Returns information about the importer.
        Private Function GetInformation() As Information Implements IImport.Information
            Return _information
        End Function

        ' Performs the actual import.
        Private Function _Perform(filename As String) As ImportResult Implements IImport.Perform
            ' Build up a new import result object.
            Dim result As New ImportResult()

            ' Prepare parser.
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename)
                parser.CommentTokens = New String() {"#"}
                parser.SetDelimiters(New String() {vbTab})

                ' Read header; an empty file has none.
                Dim headerFields As String() = parser.ReadFields()
                ' The header is read as comma-separated names inside its first tab field, while
                ' data rows split on tabs: the header line "Name,MAC,Port" yields Name 0, Mac 1
                ' and Port 2, which the row "PC1<tab>00-11-22-33-44-55<tab>9" then fills. Header
                ' text after a tab is not used.
                Dim fields As String() = If(headerFields Is Nothing, New String() {}, headerFields(0).Split(","c))
                ' Only a missing header, as in an empty or all-comment file, gives zero names; an
                ' empty first header field still splits into one empty name, which maps no field
                ' and passes this check.
                If fields.Length = 0 Then
                    result._result = Enumerations.ImportResult.ErrorNotValid
                    Return result
                End If

                ' Create an index map for the fields.
                Dim indexMap As New Dictionary(Of Enumerations.ImportExportField, Integer)
                indexMap.Add(Enumerations.ImportExportField.Action, 999)
                indexMap.Add(Enumerations.ImportExportField.Mac, 999)
                indexMap.Add(Enumerations.ImportExportField.Name, 999)
                indexMap.Add(Enumerations.ImportExportField.Port, 999)
                indexMap.Add(Enumerations.ImportExportField.Group, 999)
                indexMap.Add(Enumerations.ImportExportField.Notes, 999)
                indexMap.Add(Enumerations.ImportExportField.Frontend, 999)
                indexMap.Add(Enumerations.ImportExportField.BroadcastAddress, 999)
                indexMap.Add(Enumerations.ImportExportField.Ip, 999)

                Dim totalindex As Integer, fieldindex As Integer
                ' Mapping and the row loop follow the CSV importer step for step, so a change to
                ' the field rules has to be made in both classes to keep the formats alike.
                For Each fieldheader As String In fields
                    Select Case fieldheader.ToLower()
                        Case "action"
                            indexMap(Enumerations.ImportExportField.Action) = totalindex
                        Case "mac"
                            indexMap(Enumerations.ImportExportField.Mac) = totalindex
                        Case "name"
                            indexMap(Enumerations.ImportExportField.Name) = totalindex
                        Case "port"
                            indexMap(Enumerations.ImportExportField.Port) = totalindex
                        Case "group"
                            indexMap(Enumerations.ImportExportField.Group) = totalindex
                        Case "notes"
                            indexMap(Enumerations.ImportExportField.Notes) = totalindex
                        Case "frontend"
                            indexMap(Enumerations.ImportExportField.Frontend) = totalindex
                        Case "broadcastaddress"
                            indexMap(Enumerations.ImportExportField.BroadcastAddress) = totalindex
                        Case "ip"
                            indexMap(Enumerations.ImportExportField.Ip) = totalindex
                    End Select
                    totalindex += 1
                Next

                ' Loop.
                Dim values As String()
                While (Not (parser.EndOfData))

                    ' Get the current line.
                    values = parser.ReadFields()
                    If values.IsEmpty() Then
                        Continue While
                    End If

                    ' Build device.
                    Dim d As Types.Device = New Types.Device()
                    d.General.Group = "IMPORTED"
                    d.History.AddItem("Imported from external file.", Types.DeviceClasses.History.Severities.Information)

                    ' Get items per field.
                    fieldindex = 0
                    For Each value As String In values
                        If fieldindex = indexMap(Enumerations.ImportExportField.Action) Then
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Mac) Then
                            d.Network.MacID = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Name) Then
                            d.General.Name = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Port) Then
                            d.Network.Port = CInt(Val(value))
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Group) Then
                            d.General.Group = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Notes) Then
                            d.General.Notes = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Frontend) Then
                            d.General.Frontend = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.BroadcastAddress) Then
                            d.Network.BroadcastAddress = value
                        ElseIf fieldindex = indexMap(Enumerations.ImportExportField.Ip) Then
                            d.Network.IP = value
                        End If
                        fieldindex += 1
                    Next

                    ' Add to the device list.
                    result._devices.Add(d)
                End While
            End Using

            ' Return the result.
            Return result
        End Function
    End Class


    ''' <summary>
    ''' Import Format Engine: XML
    ''' </summary>
    <System.Xml.Serialization.XmlType("Core.ImportExport.Import.Xml")>
    Public Class Xml
        Implements IImport

        Private _information As Information
        Public Sub New()
            _information = New Information("XML", "xml")
        End Sub

        ' Returns information about the importer.
        Private Function GetInformation() As Information Implements IImport.Information
            Return _information
        End Function

        ' Performs the actual import.
        Private Function _Perform(filename As String) As ImportResult Implements IImport.Perform
            ' Build up a new import result object.
            Dim result As New ImportResult()

            ' Deserialize xml.
            Dim loaded As List(Of Types.Device) = Helpers.File.Load(Of List(Of Types.Device))(filename)
            ' Same flow as the JSON importer with Helpers.File.Load as the deserializer: Nothing
            ' becomes ErrorNotValid, and a loaded list is copied into the result unchanged.
            If loaded Is Nothing Then
                result._result = Enumerations.ImportResult.ErrorNotValid
                Return result
            End If

            ' Add all devices.
            result.Devices.AddRange(loaded)

            ' Return
            Return result
        End Function
    End Class
End Namespace
