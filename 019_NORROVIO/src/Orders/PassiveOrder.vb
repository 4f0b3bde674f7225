' Friend class with an empty shared method and constructor, both marked NoInlining so the JIT
' keeps them as real calls.
Imports System.Runtime.CompilerServices

Namespace NORROVIO.Orders
Friend Class PassiveOrder

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub EmitDetachedStrategy()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub New()
    End Sub

    Private Shared _IsPortableOrder As Boolean

End Class
End Namespace
