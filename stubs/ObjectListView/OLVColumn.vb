' Stand-in for BrightIdeasSoftware's ObjectListView library: OLVColumn, TypedColumn(Of T), ModelFilter and the
' delegate types, written from Twitter Delitter's calls. A column reads its cell value from the row object by
' AspectGetter or by AspectName (a property path such as "Tweet.Index").
Imports System.Reflection

Namespace BrightIdeasSoftware

    Public Delegate Function AspectGetterDelegate(rowObject As Object) As Object
    Public Delegate Sub AspectPutterDelegate(rowObject As Object, newValue As Object)
    Public Delegate Function GroupKeyGetterDelegate(rowObject As Object) As Object
    Public Delegate Function GroupKeyToTitleConverterDelegate(groupKey As Object) As String
    Public Delegate Function TypedAspectGetterDelegate(Of T)(rowObject As T) As Object
    Public Delegate Sub TypedAspectPutterDelegate(Of T)(rowObject As T, newValue As Object)

    ''' <summary>A column of an ObjectListView.</summary>
    Public Class OLVColumn
        Inherits ColumnHeader

        Public Property AspectName As String = ""
        Public Property AspectGetter As AspectGetterDelegate
        Public Property AspectPutter As AspectPutterDelegate
        Public Property GroupKeyGetter As GroupKeyGetterDelegate
        Public Property GroupKeyToTitleConverter As GroupKeyToTitleConverterDelegate
        Public Property Sortable As Boolean = True
        Public Property Searchable As Boolean = True
        Public Property UseFiltering As Boolean = True
        Public Property FillsFreeSpace As Boolean
        Public Property ToolTipText As String

        ''' <summary>The cell value of the row object (Nothing when it can't be read).</summary>
        Public Function GetValue(rowObject As Object) As Object
            If rowObject Is Nothing Then Return Nothing
            If AspectGetter IsNot Nothing Then Return AspectGetter.Invoke(rowObject)
            If String.IsNullOrEmpty(AspectName) Then Return Nothing
            Dim value As Object = rowObject
            For Each part In AspectName.Split("."c)
                If value Is Nothing Then Return Nothing
                Dim member = FindMember(value.GetType(), part)
                If TypeOf member Is PropertyInfo Then
                    value = DirectCast(member, PropertyInfo).GetValue(value, Nothing)
                ElseIf TypeOf member Is FieldInfo Then
                    value = DirectCast(member, FieldInfo).GetValue(value)
                ElseIf TypeOf member Is MethodInfo Then
                    value = DirectCast(member, MethodInfo).Invoke(value, Nothing)
                Else
                    ' A name that matches no property, field or parameterless method gives Nothing
                    ' here, so the cell shows empty text; ObjectListView's own aspect lookup
                    ' instead gives an error text that names the missing member.
                    Return Nothing
                End If
            Next
            Return value
        End Function

        Public Function GetStringValue(rowObject As Object) As String
            Return Convert.ToString(GetValue(rowObject), Globalization.CultureInfo.CurrentCulture)
        End Function

        ''' <summary>Writes a new cell value through AspectPutter or the AspectName property path.</summary>
        Public Sub PutValue(rowObject As Object, newValue As Object)
            If AspectPutter IsNot Nothing Then
                AspectPutter.Invoke(rowObject, newValue)
                Return
            End If
            If String.IsNullOrEmpty(AspectName) Then Return
            Dim parts = AspectName.Split("."c)
            Dim target As Object = rowObject
            For i = 0 To parts.Length - 2
                target = New OLVColumn With {.AspectName = parts(i)}.GetValue(target)
            Next
            If target Is Nothing Then Return
            Dim member = FindMember(target.GetType(), parts(parts.Length - 1))
            If TypeOf member Is PropertyInfo AndAlso DirectCast(member, PropertyInfo).CanWrite Then
                Dim p = DirectCast(member, PropertyInfo)
                p.SetValue(target, ChangeType(newValue, p.PropertyType), Nothing)
            ElseIf TypeOf member Is FieldInfo Then
                Dim f = DirectCast(member, FieldInfo)
                f.SetValue(target, ChangeType(newValue, f.FieldType))
            End If
        End Sub

        Public Function GetGroupKey(rowObject As Object) As Object
            Return If(GroupKeyGetter IsNot Nothing, GroupKeyGetter(rowObject), GetValue(rowObject))
        End Function

        Public Function ConvertGroupKeyToTitle(groupKey As Object) As String
            If GroupKeyToTitleConverter IsNot Nothing Then Return GroupKeyToTitleConverter(groupKey)
            Return Convert.ToString(groupKey, Globalization.CultureInfo.CurrentCulture)
        End Function

        Friend Shared Function FindMember(type As Type, name As String) As MemberInfo
            Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            Dim p = type.GetProperty(name, flags)
            If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return p
            Dim f = type.GetField(name, flags)
            If f IsNot Nothing Then Return f
            Return type.GetMethod(name, flags, Nothing, Type.EmptyTypes, Nothing)
        End Function

        Private Shared Function ChangeType(value As Object, type As Type) As Object
            If value Is Nothing OrElse type.IsInstanceOfType(value) Then Return value
            Dim target = If(Nullable.GetUnderlyingType(type), type)
            If target.IsEnum Then Return [Enum].Parse(target, value.ToString())
            Return Convert.ChangeType(value, target, Globalization.CultureInfo.CurrentCulture)
        End Function

    End Class

    ''' <summary>Gives an OLVColumn getters and putters typed to the row class.</summary>
    Public Class TypedColumn(Of T As Class)

        Private ReadOnly _column As OLVColumn
        Private _getter As TypedAspectGetterDelegate(Of T)
        Private _putter As TypedAspectPutterDelegate(Of T)

        Public Sub New(column As OLVColumn)
            _column = column
        End Sub

        Public Property AspectGetter As TypedAspectGetterDelegate(Of T)
            Get
                Return _getter
            End Get
            Set(value As TypedAspectGetterDelegate(Of T))
                _getter = value
                ' A row object that is not a T reaches the typed getter as Nothing here, through
                ' TryCast; ObjectListView's TypedColumn casts the row directly, which throws for a
                ' row of the wrong type. The putter below does the same.
                _column.AspectGetter = If(value Is Nothing, Nothing, Function(row As Object) value(TryCast(row, T)))
            End Set
        End Property

        Public Property AspectPutter As TypedAspectPutterDelegate(Of T)
            Get
                Return _putter
            End Get
            Set(value As TypedAspectPutterDelegate(Of T))
                _putter = value
                _column.AspectPutter = If(value Is Nothing, Nothing, Sub(row As Object, newValue As Object) value(TryCast(row, T), newValue))
            End Set
        End Property

    End Class

    Public Interface IModelFilter
        Function Filter(modelObject As Object) As Boolean
    End Interface

    ''' <summary>Shows only the row objects for which the predicate answers True.</summary>
    Public Class ModelFilter
        Implements IModelFilter

        Public Sub New(predicate As Predicate(Of Object))
            Me.Predicate = predicate
        End Sub

        Public Property Predicate As Predicate(Of Object)

        Public Function Filter(modelObject As Object) As Boolean Implements IModelFilter.Filter
            Return Predicate Is Nothing OrElse Predicate(modelObject)
        End Function

    End Class

End Namespace
