' Wraps one IDbCommand and runs it in several shapes: as a scalar, as a non-query, as a one-column
' list or as a two-column key/value map. Every typed scalar method goes through ToObject, so each
' call runs the command on the database again. Calling ToInteger and then ToString therefore
' executes the query twice. The N-prefixed variants convert through DBConvert and return nullable
' types, while the others convert through Tools. The executer owns the command: Dispose disposes
' it and clears the field, and after that no other method can run.
#If NETSTANDARD2_0 = False Then
Namespace Utility
Public Class DataExecuter
    Implements IDisposable

    ''' <summary>
    ''' This is the command every method executes. It is set once in the constructor and set to
    ''' Nothing by Dispose.
    ''' </summary>
    Private mdcDB As IDbCommand

    Friend Sub New(ByVal pdcDB As IDbCommand)
        Me.mdcDB = pdcDB
    End Sub

#Region " ArrayList "

    ''' <summary>
    ''' Reads the single column of each row and appends the value unless Tools.N2Obj returns Nothing
    ''' for it, so the list can be shorter than the row count. When pAppendTo is given, items are
    ''' added to that same list and it is returned.
    ''' </summary>
    Public Function ToArrayList(Optional ByVal pAppendTo As ArrayList = Nothing) As ArrayList
        Dim loReader As IDataReader = Nothing
        Dim loList As ArrayList

        loList = pAppendTo

        Try
            loReader = mdcDB.ExecuteReader()

            ' The column check runs before any row is read or any list is created, so a query with
            ' the wrong shape leaves pAppendTo untouched.
            If loReader.FieldCount <> 1 Then
                Throw New InvalidOperationException("Method [ToArrayList] requires 1 column in its SQL-string")
            End If

            If loList Is Nothing Then
                loList = New ArrayList
            End If

            While loReader.Read()
                Dim loVal As Object

                loVal = Tools.N2Obj(loReader.GetValue(0))

                If loVal IsNot Nothing Then
                    loList.Add(loVal)
                End If
            End While

            ' The reader is closed here on success. Finally closes it only if an exception left it
            ' open.
            loReader.Close()

            Return loList
        Catch ex As Exception
            ' A bare Throw rethrows the exception and keeps the original stack trace.
            Throw
        Finally
            If loReader IsNot Nothing AndAlso loReader.IsClosed = False Then
                loReader.Close()
            End If
        End Try
    End Function

#End Region

    Public Function ToByteArray() As Byte()
        Dim loObj As Object = ToObject()
        ' Only an actual byte array passes. Any other scalar throws InvalidCastException,
        ' including DBNull and the Nothing that ExecuteScalar returns when there are no rows.
        If TypeOf loObj Is Byte() Then
            Return DirectCast(loObj, Byte())
        Else
            Throw New InvalidCastException
        End If
    End Function

    Public Function ToBoolean() As Boolean
        Dim lnData As Integer

        ' Any nonzero integer becomes True, for example 2 or -1. Zero gives False.
        lnData = Tools.N2Int(ToObject)

        Return (lnData <> 0)
    End Function

    Public Function ToNBoolean() As Boolean?
        Return DBConvert.ToBool(Me.ToObject)
    End Function

    <Obsolete("Use ToNullableDate().GetValueOrDefault instead!")>
    Public Function ToDate() As Date
        Return Tools.N2Date(ToObject)
    End Function

    Public Function ToNDate() As Date?
        Return DBConvert.ToDate(Me.ToObject)
    End Function

    Overrides Function ToString() As String
        Return Tools.N2Str(ToObject)
    End Function

    Public Function ToDecimal() As Decimal
        Return Tools.N2Dec(ToObject)
    End Function

    Public Function ToNDecimal() As Decimal?
        Return DBConvert.ToDecimal(Me.ToObject)
    End Function

    Public Function ToDouble() As Double
        Return Tools.N2Dbl(ToObject)
    End Function

    Public Function ToNDouble() As Double?
        Return DBConvert.ToDouble(Me.ToObject)
    End Function

    Public Function ToGuid() As Guid
        Return Tools.N2Guid(Me.ToObject)
    End Function

    Public Function ToNGuid() As Guid?
        Return DBConvert.ToGuid(Me.ToObject)
    End Function

#Region " Hashtable "

    <Obsolete("Use the newer typed method ""ToDictionary"" instead")>
    Public Function ExecuteHashTable(Optional ByVal pHashtableAppendTo As Hashtable = Nothing,
                                     Optional ByVal pbLowerKeys As Boolean = False) As Hashtable
        Dim loReader As IDataReader = Nothing
        Dim loData As Hashtable

        loData = pHashtableAppendTo

        Try
            loReader = mdcDB.ExecuteReader

            If loReader.FieldCount <> 2 Then
                Throw New InvalidOperationException("Method [ExecuteHashTable] requires 2 columns in its SQL-string")
            End If

            If loData Is Nothing Then
                loData = New Hashtable
            End If

            While loReader.Read
                Dim loKey, loVal As Object


                loKey = Tools.N2Obj(loReader.GetValue(0))
                loVal = Tools.N2Obj(loReader.GetValue(1))

                ' Lowering applies only to String keys. With it on, "Abc" and "ABC" become the
                ' same key, and the second Add throws.
                If pbLowerKeys AndAlso (TypeOf loKey Is String) Then
                    loKey = CType(loKey, String).ToLower
                End If

                ' Add is used rather than the indexer, so a duplicate key throws ArgumentException
                ' instead of overwriting. This includes keys already present in
                ' pHashtableAppendTo.
                loData.Add(loKey, loVal)
            End While

            loReader.Close()

            Return loData
        Catch ex As Exception
            Throw
        Finally
            If loReader IsNot Nothing AndAlso loReader.IsClosed = False Then
                loReader.Close()
            End If
        End Try
    End Function

#End Region

    Public Function ToDictionary(Of TKey, TValue)() As Dictionary(Of TKey, TValue)
        Dim dict As New Dictionary(Of TKey, TValue)

        Using reader As IDataReader = mdcDB.ExecuteReader()
            If reader.FieldCount <> 2 Then Throw New InvalidOperationException("Method [ToDictionary] requires 2 columns in its SQL-string")
            ' Column types must equal the type arguments exactly, with no widening. A column the
            ' provider reports as Int32 accepts TKey = Integer but is rejected for Long.
            If reader.GetFieldType(0).Equals(GetType(TKey)) = False Then
                Throw New Exception("SQL-Column type doesn't match" & vbCrLf &
                                    "SQL: [" & reader.GetFieldType(0).Name & "] TKey: [" & GetType(TKey).Name & "]")
            ElseIf reader.GetFieldType(1).Equals(GetType(TValue)) = False Then
                Throw New Exception("SQL-Column type doesn't match" & vbCrLf &
                                    "SQL: [" & reader.GetFieldType(1).Name & "] TValue: [" & GetType(TValue).Name & "]")
            End If

            While reader.Read
                ' Dictionary.Add throws ArgumentException on a duplicate key, so the key column
                ' must be unique in the result set.
                dict.Add(CType(reader.GetValue(0), TKey), CType(reader.GetValue(1), TValue))
            End While


        End Using

        Return dict
    End Function

    Public Function ToNDictionary(Of TKey, TValue As Structure)() As Dictionary(Of TKey, TValue?)
        Dim dict As New Dictionary(Of TKey, TValue?)

        Using reader As IDataReader = mdcDB.ExecuteReader()
            If reader.FieldCount <> 2 Then Throw New InvalidOperationException("Method [ToDictionary] requires 2 columns in its SQL-string")
            If reader.GetFieldType(0).Equals(GetType(TKey)) = False Then
                Throw New Exception("SQL-Column type doesn't match" & vbCrLf &
                                    "SQL: [" & reader.GetFieldType(0).Name & "] TKey: [" & GetType(TKey).Name & "]")
            ElseIf reader.GetFieldType(1).Equals(GetType(TValue)) = False Then
                Throw New Exception("SQL-Column type doesn't match" & vbCrLf &
                                    "SQL: [" & reader.GetFieldType(1).Name & "] TValue: [" & GetType(TValue).Name & "]")
            End If

            While reader.Read
                ' Only the value column goes through DBConvert.ToNullable, which stores it as
                ' TValue?. The key is still cast directly.
                dict.Add(CType(reader.GetValue(0), TKey), DBConvert.ToNullable(Of TValue)(reader.GetValue(1)))
            End While


        End Using

        Return dict
    End Function

    Public Function ToInteger() As Integer
        Return Tools.N2Int(ToObject)
    End Function

    Public Function ToNInt32() As Integer?
        Return DBConvert.ToInt32(Me.ToObject)
    End Function

    Public Function NonQuery() As Integer
        ' Returns the affected-row count that the provider reports.
        Return mdcDB.ExecuteNonQuery
    End Function

    Public Function ToObject() As Object
        ' ExecuteScalar yields the first column of the first row, or Nothing when the query
        ' returns no rows.
        Return mdcDB.ExecuteScalar
    End Function

    Public Function ToShort() As Short
        Return Tools.N2Short(ToObject)
    End Function

    Public Function ToNInt16() As Short?
        Return DBConvert.ToInt16(Me.ToObject)
    End Function

    Public Function ToLong() As Long
        Return Tools.N2Lng(ToObject)
    End Function

    Public Function ToNInt64() As Long?
        Return DBConvert.ToInt64(Me.ToObject)
    End Function

    ''' <summary>
    ''' Asynchronously invokes <see cref="ToObject()"/> within a <see cref="Task"/>.
    ''' </summary>
    ''' <param name="cancellationToken">The <see cref="System.Threading.CancellationToken"/> to abort the <see cref="Task"/>.</param>
    ''' <returns>A <see cref="Task"/> when awaited will result in either the result of <see cref="ToObject()"/> or an exception which occured during the async invokation.</returns>
    ''' <remarks>For users of .NET Framework 4.0, the async attributes added by the AsyncBridge <see href="https://www.nuget.org/packages/Microsoft.Bcl.Async/#"/> will be used.</remarks>
    Public Function ToObjectAsync(ByVal cancellationToken As System.Threading.CancellationToken) As Task(Of Object)
#If NET40 Then
        ' The token only keeps the task from starting if it is already cancelled. Once ToObject is
        ' running, the command itself is not cancelled.
        Return TaskEx.Run(Function() Me.ToObject, cancellationToken)
#Else
        Return Task.Run(Of Object)(AddressOf ToObject, cancellationToken)
#End If
    End Function

    ''' <summary>
    ''' Asynchronously invokes <see cref="ToInteger()"/> within a <see cref="Task"/>.
    ''' </summary>
    ''' <param name="cancellationToken">The <see cref="System.Threading.CancellationToken"/> to abort the <see cref="Task"/>.</param>
    ''' <returns>A <see cref="Task(Of Integer)"/> when awaited will result in either the result of <see cref="ToInteger()"/> or an exception which occured during the async invokation.</returns>
    ''' <remarks>For users of .NET Framework 4.0, the async attributes added by the AsyncBridge <see href="https://www.nuget.org/packages/Microsoft.Bcl.Async/#"/> will be used.</remarks>
    Public Async Function ToIntegerAsync(ByVal cancellationToken As System.Threading.CancellationToken) As Task(Of Integer)
        Dim obj As Object = Await ToObjectAsync(cancellationToken)
        ' Conversion happens after the await, so a failure in the query surfaces at the await
        ' rather than here.
        Return Tools.N2Int(obj)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The null check makes a second Dispose call a no-op.
        If Me.mdcDB IsNot Nothing Then
            Me.mdcDB.Dispose()
            Me.mdcDB = Nothing
        End If
    End Sub
End Class
End Namespace
#End If
