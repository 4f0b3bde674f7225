' Typed wrappers around NovaXMLSerializerBase: the first takes the result type at runtime and uses
' Object, the second fixes it to T and casts results. Both pass enumsAsStrings through.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Public Class NovaXMLSerializer
    Inherits NovaXMLSerializerBase

    Public Sub New(resultType As Type, Optional enumsAsStrings As Boolean = False)
        MyBase.New(resultType, enumsAsStrings)
    End Sub

    Public Overloads Sub Serialize(stream As System.IO.Stream, value As Object)
        MyBase.Serialize(stream, value)
    End Sub

    Public Overloads Function Deserialize(stream As System.IO.Stream) As Object
        Return MyBase.Deserialize(stream)
    End Function

End Class

Public Class NovaXMLSerializer(Of T)
    Inherits NovaXMLSerializerBase

    Public Sub New(Optional enumsAsStrings As Boolean = False)
        MyBase.New(GetType(T), enumsAsStrings)
    End Sub

    Public Overloads Sub Serialize(stream As System.IO.Stream, value As T)
        MyBase.Serialize(stream, CObj(value))
    End Sub

    Public Overloads Function Deserialize(stream As System.IO.Stream) As T
        ' CType throws when the deserialized object is not a T.
        Return CType(MyBase.Deserialize(stream), T)
    End Function

End Class
