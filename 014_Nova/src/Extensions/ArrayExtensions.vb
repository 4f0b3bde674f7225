' Splits an array lazily into consecutive chunks of size elements, the last one shorter; for
' example 7 elements with size 3 give chunks of 3, 3 and 1.
Namespace Extensions
    Public Module ArrayExtensions

        <System.Runtime.CompilerServices.Extension()>
        Public Iterator Function Split(Of T)(array As T(), size As Integer) As IEnumerable(Of IEnumerable(Of T))
            For i As Integer = 0 To CInt(Math.Ceiling(array.Length / size)) - 1
                Yield array.Skip(i * size).Take(size)
            Next
        End Function

    End Module
End Namespace
