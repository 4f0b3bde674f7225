Imports System.Runtime.CompilerServices
Imports System.Math

Namespace Extensions
Public Module SingleExtensions

    ''' <summary>
    ''' Stellt fest, ob der Dezimalwert des decimal-Wertes != 0 ist
    ''' </summary>
    <Extension()>
    Public Function HasDecimalPlaces(pdecValue As Single) As Boolean

        ' Single widens exactly to Double for Truncate and for the comparison.
        Return Truncate(pdecValue) <> pdecValue

    End Function

End Module
End Namespace
