' Data holder for one notch record with identifiers, notch type, diameters, radius and roughness,
' which callers can duplicate through the typed GetClone wrapper.
Namespace Entities
    Public Class Getriebe_Abtrieb_Kerben_FKM
        Implements ICloneable

#Region " Properties "
        Public Property KerbID As Double
        Public Property KerbartID As Double
        Public Property Kerbart As String
        Public Property Da2 As Double           ' Kerbaußendurchmesser
        Public Property Da1 As Double           ' Kerbaußendurchmesser
        Public Property Di As Double           ' Kerbinnendurchmesser
        Public Property R As Double             ' Kerbzahnprofil, Kerbradius
        Public Property Rz As Double           ' gemittelte Rautiefe

        Function GetClone() As Getriebe_Abtrieb_Kerben_FKM
            Return DirectCast(Clone(), Getriebe_Abtrieb_Kerben_FKM)
        End Function

        ''' <summary>
        ''' MemberwiseClone makes a shallow copy, and since every property is a Double or an
        ''' immutable String, changes to the copy never reach the original.
        ''' </summary>
        Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone
        End Function
#End Region
    End Class
End Namespace
