Imports System.Linq.Expressions
Imports System.Reflection

Public Class ReflectionHelper

    ''' <summary>
    ''' Follows a dotted path such as "A.B.C" and returns the declared type of the last
    ''' property, not the runtime type of its value.
    ''' </summary>
    Public Shared Function GetPropertyType(ByVal obj As Object, ByVal propertyName As String) As Type
        Dim result As PropertyInfo
        Dim t As Object
        ' An empty propertyName splits into one empty segment, which matches no property.
        Dim s() As String = propertyName.Split(New Char() {"."c}) 'für propertyName="Material.AppMaterial.Rohdichte"

        For Each str As String In s
            ' The lookup is case-sensitive and finds public properties only; an unknown
            ' segment gives Nothing, and the next call then throws.
            If obj IsNot Nothing Then
                result = obj.GetType().GetProperty(str)
                ' The value is read even at the last segment, so every getter on the path runs
                ' until a segment holds no value; after that the declared types are followed.
                t = result.GetValue(obj)
            Else
                result = result.PropertyType.GetProperty(str)
                t = Nothing
            End If
            obj = t
        Next str

        Return result.PropertyType
    End Function

    Public Shared Function GetPropertyValue(Of T)(ByVal obj As Object, ByVal propertyName As String) As T
        Dim result As PropertyInfo
        Dim value As Object

        Dim count As Integer = 0
        Dim s() As String = propertyName.Split(New Char() {"."c}) 'für propertyName="Material.AppMaterial.Rohdichte"

        For Each str As String In s
            count += 1
            result = obj.GetType().GetProperty(str)
            ' The last segment returns at once, with its value cast to T.
            If count = s.Length Then Return CType(result.GetValue(obj, BindingFlags.GetProperty, Nothing, Nothing, Nothing), T)
            value = result.GetValue(obj)
            obj = value
        Next str

        Return CType(result.GetValue(obj, BindingFlags.GetProperty, Nothing, Nothing, Nothing), T)
    End Function

    ''' <summary>
    ''' Untyped variant that returns the last segment's value, which may be Nothing.
    ''' </summary>
    Public Shared Function GetPropertyValue(ByVal obj As Object, ByVal propertyName As String) As Object
        Dim result As PropertyInfo
        Dim t As Object
        Dim s() As String = propertyName.Split(New Char() {"."c}) 'für propertyName="Material.AppMaterial.Rohdichte"

        ' A segment that holds no value ends the path, so the result is then Nothing.
        For Each str As String In s
            result = obj.GetType().GetProperty(str)
            t = result.GetValue(obj, BindingFlags.GetProperty, Nothing, Nothing, Nothing)
            obj = t
            If obj Is Nothing Then Exit For
        Next str

        Return obj
    End Function

End Class
