''' <summary>
''' Converts database values to nullable types: DBNull and Nothing give Nothing, any other value is
''' converted (and throws when it cannot be).
''' </summary>
Public NotInheritable Class DBConvert

    Private Sub New()
    End Sub

    Private Shared Function IsNull(ByVal value As Object) As Boolean
        Return value Is Nothing OrElse TypeOf value Is DBNull
    End Function

    Public Shared Function ToNullable(Of T As Structure)(ByVal value As Object) As T?
        If IsNull(value) Then Return Nothing
        If TypeOf value Is T Then Return DirectCast(value, T)
        If GetType(T).IsEnum Then Return DirectCast([Enum].ToObject(GetType(T), value), T)
        If GetType(T) Is GetType(Guid) Then Return DirectCast(CObj(ToGuid(value).Value), T)
        Return DirectCast(Convert.ChangeType(value, GetType(T)), T)
    End Function

    Public Shared Function ToBool(ByVal value As Object) As Boolean?
        Return ToNullable(Of Boolean)(value)
    End Function

    Public Shared Function ToDate(ByVal value As Object) As Date?
        Return ToNullable(Of Date)(value)
    End Function

    Public Shared Function ToDecimal(ByVal value As Object) As Decimal?
        Return ToNullable(Of Decimal)(value)
    End Function

    Public Shared Function ToDouble(ByVal value As Object) As Double?
        Return ToNullable(Of Double)(value)
    End Function

    Public Shared Function ToInt16(ByVal value As Object) As Short?
        Return ToNullable(Of Short)(value)
    End Function

    Public Shared Function ToInt32(ByVal value As Object) As Integer?
        Return ToNullable(Of Integer)(value)
    End Function

    Public Shared Function ToInt64(ByVal value As Object) As Long?
        Return ToNullable(Of Long)(value)
    End Function

    Public Shared Function ToGuid(ByVal value As Object) As Guid?
        If IsNull(value) Then Return Nothing
        If TypeOf value Is Guid Then Return DirectCast(value, Guid)
        If TypeOf value Is Byte() Then Return New Guid(DirectCast(value, Byte()))
        Return New Guid(value.ToString())
    End Function

    Public Overloads Shared Function ToString(ByVal value As Object) As String
        If IsNull(value) Then Return Nothing
        Return Convert.ToString(value)
    End Function

End Class
