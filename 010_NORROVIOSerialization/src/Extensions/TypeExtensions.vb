Imports System.Reflection
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module TypeExtensions
    ''' <summary>
    ''' All concrete (non-abstract) classes that derive from baseType, directly or indirectly. The
    ''' types are searched in the given assembly, or in the assembly that declares baseType when
    ''' Nothing is passed.
    ''' </summary>
    <Extension()>
    Public Function GetSubclassTypes(baseType As Type, Optional assembly As Assembly = Nothing) As IEnumerable(Of Type)
        Dim searched = If(assembly, baseType.Assembly)
        Return searched.GetTypes().Where(Function(t) t.IsClass AndAlso Not t.IsAbstract AndAlso t.IsSubclassOf(baseType)).ToList()
    End Function

    ''' <summary>
    ''' A new TBase holding the values of every public read/write property of TBase taken from
    ''' source, an instance of TBase or of a class derived from it. The values are copied, not cloned.
    ''' </summary>
    <Extension()>
    Public Function ToBaseClassCopy(Of TSource, TBase As New)(source As TSource) As TBase
        Dim result As New TBase
        For Each prop In GetType(TBase).GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If prop.CanRead AndAlso prop.CanWrite AndAlso prop.GetIndexParameters().Length = 0 Then
                prop.SetValue(result, prop.GetValue(source))
            End If
        Next
        Return result
    End Function
End Module
End Namespace
