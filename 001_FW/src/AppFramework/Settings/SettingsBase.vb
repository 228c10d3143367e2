Imports Newtonsoft.Json
Imports System.Xml.Serialization

Namespace AppFramework.Settings

    ''' <summary>
    ''' A settings class saved to its own file with the serializer App.Serializer names.
    ''' </summary>
    Public MustInherit Class SettingsBase

        ''' <summary> The owning App; set by App after loading. </summary>
        Friend _parent As App

        ''' <summary> False skips <see cref="Save"/>. </summary>
        Protected Overridable Function CanSave() As Boolean
            Return True
        End Function

        ''' <summary> Saves this instance, which must be a <typeparamref name="T"/>, to <paramref name="path"/>. </summary>
        Public Sub Save(Of T)(ByVal path As String)
            If Not Me.CanSave() Then Return
            SettingsSerializer.Save(DirectCast(CObj(Me), T), GetType(T), path, If(Me._parent Is Nothing, App.SerializerFlag.Json, Me._parent.Serializer))
        End Sub

    End Class

    ''' <summary>
    ''' Reads and writes settings files as Json (Newtonsoft) or Microsoft XML.
    ''' </summary>
    Friend NotInheritable Class SettingsSerializer

        ''' <summary> Replace keeps lists filled by constructors from doubling on every load. </summary>
        Private Shared ReadOnly jsonSettings As New JsonSerializerSettings With {.ObjectCreationHandling = ObjectCreationHandling.Replace}

        ''' <summary> Returns the object in the file, or Nothing when it is missing or unreadable. </summary>
        Friend Shared Function Load(ByVal type As Type, ByVal path As String, ByVal serializer As App.SerializerFlag) As Object
            If String.IsNullOrEmpty(path) OrElse Not Global.System.IO.File.Exists(path) Then Return Nothing
            Try
                If serializer = App.SerializerFlag.Json Then Return JsonConvert.DeserializeObject(Global.System.IO.File.ReadAllText(path), type, jsonSettings)
                Using stream As Global.System.IO.Stream = Global.System.IO.File.OpenRead(path)
                    Return New XmlSerializer(type).Deserialize(stream)
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("{0} not loaded: {1}", path, ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary> Writes <paramref name="value"/> as <paramref name="type"/>; returns False when it could not be written. </summary>
        Friend Shared Function Save(ByVal value As Object, ByVal type As Type, ByVal path As String, ByVal serializer As App.SerializerFlag) As Boolean
            Try
                Global.System.IO.Directory.CreateDirectory(Global.System.IO.Path.GetDirectoryName(path))
                If serializer = App.SerializerFlag.Json Then
                    Global.System.IO.File.WriteAllText(path, JsonConvert.SerializeObject(value, type, Formatting.Indented, jsonSettings))
                Else
                    Using stream As Global.System.IO.Stream = Global.System.IO.File.Create(path)
                        Dim xml As New XmlSerializer(type)
                        xml.Serialize(stream, value)
                    End Using
                End If
                Return True
            Catch ex As Exception
                Console.Error.WriteLine("{0} not saved: {1}", path, ex.Message)
                Return False
            End Try
        End Function

    End Class

End Namespace
