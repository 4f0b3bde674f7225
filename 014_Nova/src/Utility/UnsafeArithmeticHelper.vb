' Splits a 64-bit Long into its two 32-bit halves. Integer fields are overlaid on the Long in an
' explicit-layout structure, so the bits are reinterpreted with no arithmetic or overflow checks.
Imports System.Runtime.InteropServices

Namespace Utility
Public Class UnsafeArithmeticHelper

    ''' <summary>
    ''' The private constructor blocks instantiation, leaving only the shared methods.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function LongToIntegerHigh(ByVal value As Long) As Integer
        Dim caster As New Caster()
        caster.LongValue = value
        Return caster.IntValueHigh
    End Function

    Public Shared Function LongToIntegerLow(ByVal value As Long) As Integer
        Dim caster As New Caster()
        caster.LongValue = value
        Return caster.IntValueLow
    End Function

    <StructLayout(LayoutKind.Explicit)> _
    Private Structure Caster

        <FieldOffset(0)> _
        Public LongValue As Long

        ''' <summary>
        ''' On little-endian hardware offset 4 holds the upper 32 bits; for example,
        ''' &amp;H0000000100000002 gives a high half of 1 and a low half of 2.
        ''' </summary>
        <FieldOffset(4)> _
        Public IntValueHigh As Integer

        <FieldOffset(0)> _
        Public IntValueLow As Integer

    End Structure

End Class
End Namespace
