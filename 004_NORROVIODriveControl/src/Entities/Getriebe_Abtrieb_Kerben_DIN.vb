Namespace Entities
    Public Class Getriebe_Abtrieb_Kerben_DIN
        Implements ICloneable

#Region " Properties "
        Public Property KerbID As Double
        Public Property Kerbart As String
        Public Property KerbartID As Double
        Public Property Da As Double           ' Kerbaußendurchmesser
        Public Property Di As Double           ' Kerbinnendurchmesser
        Public Property GEF_zd As Double       ' Kraftbeiwert, sz (stat. Last) GEF = Gesamtstelle    
        Public Property GEF_b As Double        ' Kraftbeiwert, sb (dyn. Last)
        Public Property GEF_t As Double
        Public Property EF_zd As Double        ' Kraftbeiwert, sz (stat. Last) EF = Einzelstelle
        Public Property EF_b As Double         ' Kraftbeiwert, sb (dyn. Last)
        ''' <summary>
        ''' Defaults to False, so the notch counts as not hollow unless set explicitly.
        ''' </summary>
        Public Property Hohlwelle As Boolean = False    ' flag ob Kerbung Hohlwelle ist

        ''' <summary>
        ''' Typed wrapper so callers need no cast. The cast cannot fail because MemberwiseClone
        ''' keeps the runtime type.
        ''' </summary>
        Function GetClone() As Getriebe_Abtrieb_Kerben_DIN
            Return DirectCast(Clone(), Getriebe_Abtrieb_Kerben_DIN)
        End Function

        ''' <summary>
        ''' Shallow copy is enough here: every property is a Double, Boolean or immutable String, so
        ''' the copy shares no mutable state.
        ''' </summary>
        Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone
        End Function
#End Region
    End Class
End Namespace
