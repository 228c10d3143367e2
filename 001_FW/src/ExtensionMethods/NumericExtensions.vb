Imports System.Globalization
Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on numbers: ranges, counts and file sizes. </summary>
    Public Module NumericExtensions

        Private ReadOnly sizeUnits As String() = {"bytes", "KB", "MB", "GB", "TB", "PB", "EB"}

        ''' <summary> The value moved into the range min..max. </summary>
        <Extension>
        Public Function EnsureBetween(value As Integer, min As Integer, max As Integer) As Integer
            Return Math.Min(Math.Max(value, min), max)
        End Function

        ''' <summary> zero, one or many, as the value says; "{value}" in the text becomes the number. </summary>
        <Extension>
        Public Function ToQuantityString(value As Integer, zero As String, one As String, many As String, Optional provider As IFormatProvider = Nothing) As String
            Dim text = If(value = 0, zero, If(value = 1, one, many))
            Return If(text, "").Replace("{value}", value.ToString("N0", If(provider, CultureInfo.CurrentCulture)))
        End Function

        ''' <summary> A byte count in the largest fitting unit, e.g. "512 bytes", "1.5 KB", "3.21 GB". </summary>
        <Extension>
        Public Function ToFormattedFilesize(bytes As Long) As String
            Return FormatSize(bytes, sizeUnits.Length - 1, CultureInfo.CurrentCulture, "%size% %unit%")
        End Function

        <Extension>
        Public Function ToFormattedFilesize(bytes As Integer) As String
            Return ToFormattedFilesize(CLng(bytes))
        End Function

        <Extension>
        Public Function ToFormattedFilesize(bytes As ULong) As String
            Return FormatSize(bytes, sizeUnits.Length - 1, CultureInfo.CurrentCulture, "%size% %unit%")
        End Function

        ''' <summary> As ToFormattedFilesize, in bytes, KB or MB at most, laid out by format ("%size%" and "%unit%"). </summary>
        <Extension>
        Public Function ToFormattedFilesizeMBMax(bytes As Long, Optional provider As IFormatProvider = Nothing, Optional format As String = "%size% %unit%") As String
            Return FormatSize(bytes, 2, If(provider, CultureInfo.CurrentCulture), format)
        End Function

        Private Function FormatSize(bytes As Double, maxUnit As Integer, provider As IFormatProvider, format As String) As String
            Dim unit = 0
            While Math.Abs(bytes) >= 1024 AndAlso unit < maxUnit
                bytes /= 1024
                unit += 1
            End While
            Return format.Replace("%size%", bytes.ToString(If(unit = 0, "0", "0.##"), provider)).Replace("%unit%", sizeUnits(unit))
        End Function

    End Module

End Namespace
