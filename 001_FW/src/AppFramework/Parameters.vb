Namespace AppFramework

    ''' <summary>
    ''' The parsed command line: switches (/name, -name, --name, each optionally =value) and unswitched values.
    ''' Switch names are case-insensitive.
    ''' </summary>
    Public Class Parameters : Implements IDisposable

#Region " Constructor "

        ''' <summary> Parses <paramref name="parameters"/>, which may be Nothing. </summary>
        Public Sub New(ByVal parameters() As String)
            If parameters Is Nothing Then Return
            For Each p As String In parameters
                If String.IsNullOrEmpty(p) Then Continue For
                Dim name As String = p.TrimStart("/"c, "-"c)
                If name.Length = 0 OrElse name.Length = p.Length Then
                    Me.UnswitchedList.Add(p)
                    Continue For
                End If
                ' The value follows the first "=", without surrounding quotes; a switch without "=" has no value.
                Dim i As Integer = name.IndexOf("="c)
                If i < 0 Then
                    Me.List(name) = Nothing
                Else
                    Me.List(name.Substring(0, i)) = name.Substring(i + 1).Trim(""""c)
                End If
            Next
        End Sub

#End Region

#Region " Properties "

        ''' <summary> The switches by name; the value is Nothing for a switch given without one. </summary>
        Public ReadOnly Property List As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary> The values given without a switch, in order. </summary>
        Public ReadOnly Property UnswitchedList As New List(Of String)

#End Region

#Region " Methods "

        ''' <summary> Determines whether the switch is present. </summary>
        Public Function Contains(ByVal name As String) As Boolean
            Return Me.List.ContainsKey(name)
        End Function

        ''' <summary> Determines whether any of the switches is present. </summary>
        Public Function Contains(ByVal ParamArray names() As String) As Boolean
            Return names.Any(Function(n) Me.Contains(n))
        End Function

        ''' <summary> Determines whether the switch is absent. </summary>
        Public Function DoesNotContain(ByVal name As String) As Boolean
            Return Not Me.Contains(name)
        End Function

        ''' <summary> Determines whether none of the switches is present. </summary>
        Public Function DoesNotContain(ByVal names() As String) As Boolean
            Return Not Me.Contains(names)
        End Function

        ''' <summary> Determines whether the switch is present with a non-empty value. </summary>
        Public Function HasValue(ByVal name As String) As Boolean
            Return Me.Contains(name) AndAlso Not String.IsNullOrEmpty(Me.List(name))
        End Function

        ''' <summary> Returns the switch's value, or "" when it has none. </summary>
        Public Function GetValue(ByVal name As String) As String
            Return Me.GetValue(name, "")
        End Function

        ''' <summary> Returns the switch's value, or <paramref name="defaultValue"/> when it has none. </summary>
        Public Function GetValue(ByVal name As String, ByVal defaultValue As String) As String
            Return If(Me.HasValue(name), Me.List(name), defaultValue)
        End Function

        ''' <summary> Returns the unswitched value at <paramref name="index"/>, or Nothing. </summary>
        Public Function GetParameter(ByVal index As Integer) As String
            Return If(index >= 0 AndAlso index < Me.UnswitchedList.Count, Me.UnswitchedList(index), Nothing)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.List.Clear()
            Me.UnswitchedList.Clear()
        End Sub

#End Region

    End Class

End Namespace
