Imports System.Runtime.InteropServices
Imports System.Security
Imports Newtonsoft.Json

Namespace IO.JsonConverters

    ''' <summary> Writes a SecureString as a JSON string and reads it back into a new SecureString (a String property stays a String). </summary>
    Public Class SecureStringConverter
        Inherits JsonConverter

        Public Overrides Function CanConvert(objectType As Type) As Boolean
            Return objectType Is GetType(SecureString)
        End Function

        Public Overrides Sub WriteJson(writer As JsonWriter, value As Object, serializer As JsonSerializer)
            ' A plain String property with this converter is written as it is.
            If TypeOf value Is String Then writer.WriteValue(value) : Return
            Dim secure = TryCast(value, SecureString)
            If secure Is Nothing Then writer.WriteNull() : Return
            Dim ptr = Marshal.SecureStringToGlobalAllocUnicode(secure)
            Try
                writer.WriteValue(Marshal.PtrToStringUni(ptr))
            Finally
                Marshal.ZeroFreeGlobalAllocUnicode(ptr)
            End Try
        End Sub

        Public Overrides Function ReadJson(reader As JsonReader, objectType As Type, existingValue As Object, serializer As JsonSerializer) As Object
            If reader.TokenType = JsonToken.Null Then Return Nothing
            If objectType Is GetType(String) Then Return CStr(reader.Value)
            ' Left writable: callers Clear and AppendChar on loaded values.
            Dim result As New SecureString
            For Each c As Char In CStr(reader.Value)
                result.AppendChar(c)
            Next
            Return result
        End Function

    End Class

End Namespace
