Imports Nova.Utility.Reflector
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Utility

''' -----------------------------------------------------------------------------
''' Project	 : Nova
''' Class	 : Utility.Serializer
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Verantwortlich für Objekt-Serialisierungen
''' 
''' </summary>
''' <history>
''' 	05.06.2005	Created
''' 	01.05.2007	Added
''' </history>
''' -----------------------------------------------------------------------------
Public Class Serializer
#Region "Construktors"
    Private Sub New()
        ' Verhindert, dass diese Klasse instanziert werden kann
    End Sub

#End Region

#Region "Methods"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Serialisiert ein Objekt in einen Stream
    ''' </summary>
    ''' <param name="pObject">Das zu serialisierende Objekt</param>
    ''' <param name="pState">Der Ziel-Kontext</param>
    ''' <returns>Ein Stream, welches das Objekt repräsentiert</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Serialize(ByVal pObject As Object, ByVal pState As StreamingContextStates) As MemoryStream

        Dim oSurrogateSelector As New SurrogateSelector
        Dim oMonitor As New Monitor
        Dim formatter As New BinaryFormatter(oSurrogateSelector, New StreamingContext(pState, oMonitor))
        Dim oStream As New MemoryStream
        Try
            formatter.Serialize(oStream, pObject)
            oStream.Position = 0
            Return oStream
        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Serialisiert ein Objekt in einen Stream
    ''' </summary>
    ''' <param name="pObject">Das zu serialisierende Objekt</param>
    ''' <returns>Ein Stream, welches das Objekt repräsentiert</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Serialize(ByVal pObject As Object) As MemoryStream

        Return Serialize(pObject, StreamingContextStates.All)

    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus einem Stream
    ''' </summary>
    ''' <param name="pStream">Das Stream welches das Objekt repräsentiert</param>
    ''' <param name="pBinder">Der zu verwendende Binder (Assembly-Möglichkeit)</param>
    ''' <param name="pState">Der Ziel-Kontext</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Deserialize(ByVal pStream As Stream, ByVal pBinder As System.Runtime.Serialization.SerializationBinder, ByVal pState As StreamingContextStates) As Object

        Dim oSurrogateSelector As New SurrogateSelector
        Dim oMonitor As New Monitor
        Dim formatter As New BinaryFormatter(oSurrogateSelector, New StreamingContext(pState, oMonitor))
        Try
            formatter.Binder = pBinder
            Return formatter.Deserialize(pStream)
        Catch ex As SerializationException
            ' Wenn Monitor ok dann - nichts wie raus
            If oMonitor.OK Then
                Return oMonitor.Current
            Else
                Throw
            End If
        Catch ex As Exception
            Throw
        Finally
            pStream.Close()
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus einem Stream
    ''' </summary>
    ''' <param name="pStream">Das Stream welches das Objekt repräsentiert</param>
    ''' <param name="pBinder">Der zu verwendende Binder (Assembly-Möglichkeit)</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Deserialize(ByVal pStream As Stream, ByVal pBinder As System.Runtime.Serialization.SerializationBinder) As Object

        Return Deserialize(pStream, pBinder, StreamingContextStates.All)
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus einem Stream
    ''' </summary>
    ''' <param name="pStream">Das Stream welches das Objekt repräsentiert</param>
    ''' <param name="pState">Der Ziel-Kontext</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Deserialize(ByVal pStream As Stream, ByVal pState As StreamingContextStates) As Object

        Return Deserialize(pStream, New BinderByAssemblyName, pState)
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus einem Stream
    ''' </summary>
    ''' <param name="pStream">Das Stream welches das Objekt repräsentiert</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Deserialize(ByVal pStream As Stream) As Object

        Return Deserialize(pStream, StreamingContextStates.All)
    End Function

    Public Shared Function CreateObjectByType(ByRef type As Type) As Object
        Return Activator.CreateInstance(type)
    End Function

    '''<summary>Klont ein Objekt</summary>
    '''<history>[07.08.06]</history>
    Public Shared Function CloneObject(ByVal pobj As Object) As Object
        Dim memstream As MemoryStream = Nothing
        Try
            memstream = ObjectToStream(pobj, StreamingContextStates.Clone)
            Return ObjectFromStream(memstream, StreamingContextStates.All)
        Catch ex As Exception
            Throw
        Finally
            If (Not memstream Is Nothing) Then
                memstream.Close()
            End If
        End Try
    End Function

    ''' <summary>speichert ein Objekt in eine Datei</summary>
    ''' <param name="pobj">zu speicherndes Objekt</param>
    ''' <param name="pstrFileName">Name der Datei</param>
    ''' <history>[10.02.09]  MOD: Ordnerstruktur anlegen, wenn noch Ordner noch nicht vorhanden.</history>
    Public Shared Sub ObjectToFile(ByRef pobj As Object, ByVal pstrFileName As String)

        Dim strDir As String = IO.Path.GetDirectoryName(pstrFileName)

        Dim oSurrogateSelector As New SurrogateSelector
        Dim writer As StreamWriter = Nothing
        Dim context As New StreamingContext(StreamingContextStates.File)
        Dim formatter As New BinaryFormatter(oSurrogateSelector, context)
        Try
            If Not String.IsNullOrEmpty(strDir) AndAlso (Not IO.Directory.Exists(strDir)) Then IO.Directory.CreateDirectory(strDir)

            writer = New StreamWriter(pstrFileName)
            With writer
                'we don´t want to care about assembly here.
                formatter.Binder = New BinderByAssemblyName()
                formatter.Serialize(.BaseStream, pobj)
                .Flush()
            End With
        Catch ex As Exception
            ex.Source = "NOVA.Tools.SaveObject (" & pstrFileName & ")"
            Throw
        Finally
            If Not (writer Is Nothing) Then
                writer.Close()
            End If
        End Try
    End Sub
    ''' -----------------------------------------------------------------------------
    ''' <summary>Liest Objekt aus einer Datei</summary>
    ''' <param name="pstrFileName">Die zu lesende Datei</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectFromFile(ByVal pstrFileName As String) As Object

        Dim reader As StreamReader = Nothing
        Try
            reader = New StreamReader(pstrFileName)
            Return ObjectFromStream(reader.BaseStream)
        Catch ex As Exception
            Throw
        Finally
            If Not (reader Is Nothing) Then
                reader.Close()
            End If
        End Try
    End Function
#End Region

#Region "Helper"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Liest eine mit Objectolbase64 erzeugte Datei wieder ein.
    ''' </summary>
    ''' <param name="pstrFileName">Die Quelldatei.</param>
    ''' <returns>Das deserialisierte Objekt.</returns>
    ''' <history>
    ''' 	06.10.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectFromBase64File(ByVal pstrFileName As String) As Object

        Dim oReader As System.IO.StreamReader = Nothing
        Try
            oReader = New System.IO.StreamReader(pstrFileName)
            Return Utility.Serializer.ObjectFromString(oReader.ReadToEnd)
        Catch ex As Exception
            Throw
        Finally
            If Not (oReader Is Nothing) Then
                oReader.Close()
            End If
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus Bytes
    ''' </summary>
    ''' <param name="pBinary">Das binäre Array</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectFromStream(ByVal pBinary() As Byte) As Object

        Dim oStream As MemoryStream
        Try
            oStream = New MemoryStream(pBinary)
            Return ObjectFromStream(oStream, StreamingContextStates.All)
        Catch ex As Exception
            Throw
        Finally
            oStream.Close()
        End Try
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus einem Stream
    ''' </summary>
    ''' <param name="pStream">Das Stream welches das Objekt repräsentiert.</param>
    ''' <param name="pState">Der Ziel-Kontext.</param>
    ''' <returns>Das deserialisierte Objekt.</returns>
    ''' <history>
    ''' 	06.10.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectFromStream(ByVal pStream As Stream, Optional ByVal pState As System.Runtime.Serialization.StreamingContextStates = StreamingContextStates.All) As Object
        Return Deserialize(pStream, pState)
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Serialisiert ein Objekt in einen Stream
    ''' </summary>
    ''' <param name="pObject">Das zu serialisierende Objekt</param>
    ''' <param name="pState">Der Ziel-Kontext</param>
    ''' <returns>Ein Stream, welches das Objekt repräsentiert</returns>
    ''' <history>
    ''' 	06.10.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectToStream(ByVal pObject As Object, Optional ByVal pState As StreamingContextStates = StreamingContextStates.All) As MemoryStream
        Return Serialize(pObject, pState)
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Serialisiert ein Objekt in einen Base64-String.
    ''' </summary>
    ''' <param name="pObject">Das zu serialisierende Objekt</param>
    ''' <param name="pState">Der Ziel-Kontext</param>
    ''' <returns>Der Base64-String</returns>
    ''' <history>
    ''' 	18.02.2011	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectToString(ByVal pObject As Object, Optional ByVal pState As StreamingContextStates = StreamingContextStates.All) As String
        Return Convert.ToBase64String(ObjectToStream(pObject, pState).ToArray)
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Liest den Inhalt des Streams als Binary.
    ''' </summary>
    ''' <param name="pObject">Objekt das serialisiert wird.</param>
    ''' <param name="pState">State des Streams.</param>
    ''' <returns>Rückgabe als Binary</returns>
    ''' <history>
    ''' 	11.12.2008	Renamed
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectToByteArray(ByVal pObject As Object, Optional ByVal pState As StreamingContextStates = StreamingContextStates.All) As Byte()
        Dim oStream As MemoryStream = Utility.Serializer.ObjectToStream(pObject, pState)
        Dim position As Integer = CInt(oStream.Length)
        Dim rValue() As Byte
        oStream.Position = 0
        ReDim rValue(position - 1)
        oStream.Read(rValue, 0, position)
        Return rValue
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deserialisiert ein Objekt aus einem String
    ''' </summary>
    ''' <param name="pstrObject">Der String der das Objekt repräsentiert</param>
    ''' <param name="pState">Der Ziel-Kontext</param>
    ''' <returns>Das deserialisierte Objekt</returns>
    ''' <history>
    ''' 	05.06.2005	Created
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ObjectFromString(ByVal pstrObject As String, Optional ByVal pState As StreamingContextStates = StreamingContextStates.All) As Object

        If pstrObject Is Nothing OrElse pstrObject.Length = 0 Then Return Nothing
        Return Utility.Serializer.ObjectFromStream(New MemoryStream(Convert.FromBase64String(pstrObject)), pState)
    End Function

#End Region

#Region "Classes"
    ''' <summary>
    ''' Serialisiert Uncodierbare Objekte
    ''' </summary>
    Public Class SurrogateSelector : Implements ISurrogateSelector
        Private Function ISurrogateSelector_GetSurrogate(ByVal type As System.Type, ByVal context As System.Runtime.Serialization.StreamingContext, ByRef selector As System.Runtime.Serialization.ISurrogateSelector) As System.Runtime.Serialization.ISerializationSurrogate Implements System.Runtime.Serialization.ISurrogateSelector.GetSurrogate
            Dim oTypeRef As New Reflector(type)
            Select Case True
                Case oTypeRef.IsSurrogated
                    selector = Me

                    Dim oConstructor As System.Reflection.ConstructorInfo = CType(type.GetConstructors.GetValue(0), System.Reflection.ConstructorInfo)
                    Dim oParamList As Object() = CType(Array.CreateInstance(GetType(Object), oConstructor.GetParameters.Length - 1 + +1), Object())

                    Return CType(oConstructor.Invoke(oParamList), ISerializationSurrogate)
                Case oTypeRef.Implements(GetType(ISerializationSurrogate))
                    '   Type implementiert ISerializationSurrogate
                    Return CType(System.Activator.CreateInstance(type), ISerializationSurrogate)
                Case Else
                    selector = Nothing
            End Select
            Return Nothing
        End Function

        Private Function ISurrogateSelector_GetNextSelector() As System.Runtime.Serialization.ISurrogateSelector Implements System.Runtime.Serialization.ISurrogateSelector.GetNextSelector
            Return Nothing
        End Function

        Private Sub ISurrogateSelector_ChainSelector(ByVal selector As System.Runtime.Serialization.ISurrogateSelector) Implements System.Runtime.Serialization.ISurrogateSelector.ChainSelector
            Throw New NotImplementedException()
        End Sub
    End Class

    ''' <summary>
    ''' Binder zum Unabhaengigkeit von einer bestimmten Assembly.
    ''' </summary>
    <Obsolete("BinderByAssemblyName verwenden! Typen ohne assemblyName ermitteln ist nicht mehr zulässig. Muster 11.04.08 (MM, JD)")> _
    Public Class Binder : Inherits System.Runtime.Serialization.SerializationBinder
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Bindet ein Typ zu einem Namen
        ''' </summary>
        ''' <param name="typeName">Der Name des Typs</param>
        ''' <returns>Der Typ der Klasse</returns>
        ''' <history>
        ''' 	05.06.2005	Created
        '''     11.04.2008  Bug behoben - BinderByAssemblyName
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Return Utility.Reflector.TranslateType(typeName)
        End Function
    End Class

    ''' <summary>
    ''' Binder zum Unabhaengigkeit von einer bestimmten Assembly.
    ''' </summary>
    Public Class BinderByAssemblyName : Inherits System.Runtime.Serialization.SerializationBinder
        ''' -----------------------------------------------------------------------------
        ''' <summary> Bindet ein Typ zu einem Namen </summary>
        ''' <param name="assemblyName">Der Name der Assembly</param>
        ''' <param name="typeName">Der Name des Typs</param>
        ''' <returns>Der Typ der Klasse</returns>
        ''' <remarks>Der Rückgabewert wird im NOVA.Utiletiy.Cache als Schlüssel verwendet! Bei Änderung bitte Cache beachten - NOVA.Utility.GetTypeFromStreamCacheKey()!</remarks>
        ''' <history>11.04.08	created</history>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim strAssemblyName As String = assemblyName.Split(",".ToCharArray)(0)
            '   Versuchen, die Assembly aus dem CurrentAppDomain zu beziehen oder aus params
            Dim oAssembly As System.Reflection.Assembly = GetAssemblyFromCurrentAppDomain(strAssemblyName)
            If oAssembly Is Nothing Then oAssembly = System.Reflection.Assembly.Load(strAssemblyName)

            Return GetTypeFromAssembly(oAssembly, typeName)
        End Function

        Private Function GetTypeFromAssembly(ByVal pAssembly As System.Reflection.Assembly, ByVal pstrTypeName As String) As Type
            Dim oType As Type
            For Each oType In pAssembly.GetTypes
                If oType.FullName.ToLower = pstrTypeName.ToLower Then Return oType
            Next
            Return Nothing
        End Function

        Private Function GetAssemblyFromCurrentAppDomain(ByVal pstrName As String) As System.Reflection.Assembly
            Dim oAssembly As System.Reflection.Assembly
            For Each oAssembly In AppDomain.CurrentDomain.GetAssemblies
                If oAssembly.FullName.StartsWith(pstrName & ", Version", StringComparison.CurrentCultureIgnoreCase) Then Return oAssembly
            Next
            Return Nothing
        End Function
    End Class
    ''' -----------------------------------------------------------------------------
    ''' <summary>Klasse liefert eine Kontorn-Struktur</summary>
    ''' <history>19.09.2005	Created</history>
    ''' -----------------------------------------------------------------------------
    Public Class Monitor : Implements IConvertible
        '''<summary>Aktuelles Objekt</summary>
        Private mobjCurrent As Object

        '''<summary>Bestimmung ob serialisierung ok.</summary>
        Private mbOK As Boolean

        ''' -----------------------------------------------------------------------------
        ''' <summary>Aktuellsie Object</summary>
        ''' <returns>Object</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Property Current() As Object
            Get
                Return (Me.mobjCurrent)
            End Get
            Set(ByVal value As Object)
                Me.mobjCurrent = value
                Me.mbOK = False
            End Set
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>Deserialisation ok.</summary>
        ''' <returns>Boolean</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Property OK() As Boolean
            Get
                Return (Me.mbOK)
            End Get
            Set(ByVal value As Boolean)
                Me.mbOK = value
            End Set
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>Liefert den TypeCode.</summary>
        ''' <returns>TypeCode</returns>
        ''' -----------------------------------------------------------------------------
        Public Function GetTypeCode() As System.TypeCode Implements System.IConvertible.GetTypeCode
            Return TypeCode.Empty
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Boolean.</summary>
        ''' <param name="provider">Format provider.</param>
        ''' <returns>Boolean</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToBoolean(ByVal provider As System.IFormatProvider) As Boolean Implements System.IConvertible.ToBoolean
            Return False
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Byte-Typ.</summary>
        ''' <param name="provider">Format provider.</param>
        ''' <returns>Byte</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToByte(ByVal provider As System.IFormatProvider) As Byte Implements System.IConvertible.ToByte
            Return Convert.ToByte(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Char.</summary>
        ''' <param name="provider">Format provider.</param>
        ''' <returns>Char</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToChar(ByVal provider As System.IFormatProvider) As Char Implements System.IConvertible.ToChar
            Return Convert.ToChar(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen DateTime.</summary>
        ''' <param name="provider">Format provider.</param>
        ''' <returns>DateTime</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToDateTime(ByVal provider As System.IFormatProvider) As Date Implements System.IConvertible.ToDateTime
            Return Date.MinValue
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Decimal.</summary>
        ''' <param name="provider">Format provider.</param>
        ''' <returns>Decimal</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToDecimal(ByVal provider As System.IFormatProvider) As Decimal Implements System.IConvertible.ToDecimal
            Return Convert.ToDecimal(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Double.</summary>
        ''' <param name="provider">Format provider.</param>
        ''' <returns>Double</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToDouble(ByVal provider As System.IFormatProvider) As Double Implements System.IConvertible.ToDouble
            Return Convert.ToDouble(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Int16-Typ</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Int16</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToInt16(ByVal provider As System.IFormatProvider) As Short Implements System.IConvertible.ToInt16
            Return Convert.ToInt16(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Int32-Typ</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Int32</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToInt32(ByVal provider As System.IFormatProvider) As Integer Implements System.IConvertible.ToInt32
            Return Convert.ToInt32(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt einen Int64-Typ</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Int64</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToInt64(ByVal provider As System.IFormatProvider) As Long Implements System.IConvertible.ToInt64
            Return Convert.ToInt64(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein Sbyte-Typ</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Sbyte</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToSByte(ByVal provider As System.IFormatProvider) As SByte Implements System.IConvertible.ToSByte
            Return Convert.ToSByte(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein Single-Typ</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Single</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToSingle(ByVal provider As System.IFormatProvider) As Single Implements System.IConvertible.ToSingle
            Return Convert.ToSingle(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein String-Typ</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>String</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToString(ByVal provider As System.IFormatProvider) As String Implements System.IConvertible.ToString
            Return Nothing
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein Object-Typ</summary>
        ''' <param name="conversionType">Type</param>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Object</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToType(ByVal conversionType As System.Type, ByVal provider As System.IFormatProvider) As Object Implements System.IConvertible.ToType
            Return Me
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein Sihn-UShort-type</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>UShort</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToUInt16(ByVal provider As System.IFormatProvider) As UShort Implements System.IConvertible.ToUInt16
            Return Convert.ToUInt16(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein Sihn-UInteger-type</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>UInteger</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToUInt32(ByVal provider As System.IFormatProvider) As UInteger Implements System.IConvertible.ToUInt32
            Return Convert.ToUInt32(0)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>Erzeugt ein Sihn-ULong-type</summary>
        ''' <param name="provider">Format provider</param>
        ''' <returns>Ulong</returns>
        ''' <history>19.09.2005	Created</history>
        ''' -----------------------------------------------------------------------------
        Public Function ToUInt64(ByVal provider As System.IFormatProvider) As ULong Implements System.IConvertible.ToUInt64
            Return Convert.ToUInt64(0)
        End Function
    End Class
#End Region

End Class
End Namespace
