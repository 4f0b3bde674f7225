Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Serialization
Imports PELNOVAN.Tools.Extensions

''' <summary>
''' Base class for the specialized EnableNovaXmlSerializer
''' </summary>
Public MustInherit Class NovaXMLSerializerBase

#Region "Members"

    Private ReadOnly _serializer As XmlSerializer

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Initializes the serializer member of this instance.
    ''' </summary>
    ''' <param name="resultType"></param>
    ''' <param name="enumsAsStrings"></param>
    ''' <remarks></remarks>
    Public Sub New(resultType As Type, Optional enumsAsStrings As Boolean = False)
        ' One serializer is kept per result type and enum mode. XmlSerializer instances built
        ' with XmlAttributeOverrides are not cached by the framework and generate a new
        ' assembly each time.
        _serializer = Serializers.GetOrAdd((resultType, enumsAsStrings), Function(k) CreateSerializer(k.Item1, k.Item2))
    End Sub

#End Region

#Region "SerializeXml(...) Overloads"

    ''' <summary>
    ''' Serializes the given value into the parameter stream without applying any custom operations on the Norrovio-file or its content
    ''' </summary>
    ''' <param name="stream"></param>
    ''' <remarks></remarks>
    Protected Sub Serialize(stream As Stream, value As Object)
        _serializer.Serialize(stream, value)
    End Sub

#End Region

#Region "DeSerializeXml(...) Overloads"

    ''' <summary>
    ''' DeSerializes the parameter stream without Custombehaviour
    ''' </summary>
    ''' <param name="stream"></param>
    ''' <remarks></remarks>
    Protected Function Deserialize(stream As Stream) As Object
        Return _serializer.Deserialize(stream)
    End Function

#End Region

#Region "Methods"

    Private Shared Function IsSimple(type As Type) As Boolean
        Return type.IsPrimitive OrElse type Is GetType([String]) OrElse type Is GetType([Decimal])
    End Function

    Private Shared Function CreateSerializer(resultType As Type, enumsAsStrings As Boolean) As XmlSerializer
        If enumsAsStrings Then
            ' Without overrides, XmlSerializer writes enum member names.
            Return New XmlSerializer(resultType)
        Else
            Dim attrOverrides As New XmlAttributeOverrides()

            'Add all attribute overrides for all enum types that are relevant for this type
            For Each enumType In GetAllXMLRelevantPropertyEnumTypes(resultType).Distinct()
                For Each enumEntry In [Enum].GetValues(enumType)
                    ' Each member is written as its numeric value. For example, a member with
                    ' value 3 is written as "3" instead of its name.
                    attrOverrides.Add(enumType,
                                      enumEntry.ToString(),
                                      New XmlAttributes With {.XmlEnum = New XmlEnumAttribute(CLng(enumEntry).ToString())})
                Next
            Next

            Return New XmlSerializer(resultType, attrOverrides)
        End If
    End Function

    ''' <summary>
    ''' Looks for all properties that can be exported via XMLSerialization and returns a list with all the
    ''' enum types.
    ''' </summary>
    ''' <param name="type">Type to search for enums</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetAllXMLRelevantPropertyEnumTypes(type As Type) As IEnumerable(Of Type)
        Return GetAllXMLRelevantPropertyEnumTypes(type, New HashSet(Of Type)())
    End Function

    Private Shared Iterator Function GetAllXMLRelevantPropertyEnumTypes(type As Type, visited As HashSet(Of Type)) As IEnumerable(Of Type)
        'Each type is searched only once
        If Not visited.Add(type) Then
            Exit Function
        End If

        For Each prop In type.GetProperties()
            'Skip simple properties
            If IsSimple(prop.PropertyType) Then
                Continue For
            End If

            'Skip properties without setter
            If Not prop.CanRead OrElse Not prop.CanWrite Then
                Continue For
            End If

            'Skip ignored properties 
            If prop.GetCustomAttributes(GetType(XmlIgnoreAttribute), True).Any() Then
                Continue For
            End If

            If prop.PropertyType.IsEnum = True Then
                'Trivial case
                Yield prop.PropertyType
                Continue For
            ElseIf prop.PropertyType.IsGenericType = True Then
                'Specific case for nullable structs
                Dim underlyingType = Nullable.GetUnderlyingType(prop.PropertyType)
                If underlyingType IsNot Nothing AndAlso underlyingType.IsEnum = True Then
                    Yield underlyingType
                    Continue For
                End If
            End If

            'Not a direct Enum and not a nullable enum, try to add child enum types
            For Each enumType As Type In GetTypeWithXMLIncludedTypes(prop.PropertyType)
                'Recursively call for all included types
                For Each childEnumType As Type In GetAllXMLRelevantPropertyEnumTypes(enumType, visited)
                    Yield childEnumType
                Next

            Next

        Next

    End Function

    ''' <summary>
    ''' Looks for all XML include attributes and returns a list
    ''' </summary>
    ''' <param name="type"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Iterator Function GetTypeWithXMLIncludedTypes(type As Type) As IEnumerable(Of Type)
        ' The declared type itself comes first, so its own properties are searched along with
        ' any XmlInclude subtypes.
        Yield type

        For Each includeAttr In type.GetCustomAttributes(GetType(XmlIncludeAttribute), True).OfType(Of XmlIncludeAttribute)()
            Yield includeAttr.Type
        Next
    End Function

#End Region

#Region "Fields"

    ''' <summary>
    ''' Shared across all instances and subclasses, so each type and enum mode pairing builds
    ''' its serializer once.
    ''' </summary>
    Private Shared ReadOnly Serializers As New Dictionary(Of (Type, Boolean), XmlSerializer)

#End Region

End Class
