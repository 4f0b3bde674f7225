' Holds the loads and computed results of a notch proof as plain mutable values, adding them to
' whatever the base class Getriebe_Abtrieb_Kerben_FKM provides. No member here computes anything.
' Every member is a Double that starts at 0 until a caller assigns it, so a zero cannot be told
' apart from an unset value. The members mostly come in groups of four, suffixed _zd, _b, _t and
' _s, with aggregate values such as ASK, SSK, AWK and SWK beside them.
Namespace Entities
    ''' <summary>FKM Nachweis in Entities abgelegt!</summary>
	Public Class KerbeFKM
		Inherits Getriebe_Abtrieb_Kerben_FKM

        ''' <summary>
        ''' Input loads; nothing in this class checks their sign or range.
        ''' </summary>
        Public Property BendingMoment As Double
        Public Property Torque As Double
        Public Property RadialForce As Double
        Public Property AxialForce As Double
        Public Property RadialLoadPoint As Double
        Public Property AxialLoadPoint As Double

        ''' <summary>
        ''' Stored independently of the loads above; nothing here keeps the two sets consistent.
        ''' </summary>
        Public Property BearingA_Load As Double
        Public Property BearingB_Load As Double

        Public Property StaticProofASK As Double
        Public Property StaticProofSSK As Double
        Public Property DynamicProofAWK As Double
        Public Property DynamicProofSWK As Double

        Public Property Lk As Double

        Public Property Sigma_zd As Double
        Public Property Sigma_b As Double
        Public Property Tau_t As Double
        Public Property Tau_s As Double

        Public Property SigmaA_zd As Double
        Public Property SigmaA_b As Double
        Public Property TauA_t As Double
        Public Property TauA_s As Double

        Public Property SigmaM_zd As Double
        Public Property SigmaM_b As Double
        Public Property TauM_t As Double
        Public Property TauM_s As Double

        ''' <summary>
        ''' Unlike every other member this is a public field, not a property, so code that
        ''' enumerates properties through reflection or data binding does not find it.
        ''' </summary>
        Public MaxLoadFactor As Double

        Public Property NPL_zd As Double
        Public Property NPL_b As Double
        Public Property NPL_t As Double
        Public Property NPL_s As Double

        Public Property SigmaSK_zd As Double
        Public Property SigmaSK_b As Double
        Public Property TauSK_t As Double
        Public Property TauSK_s As Double

        Public Property ASK_zd As Double
        Public Property ASK_b As Double
        Public Property ASK_t As Double
        Public Property ASK_s As Double

        Public Property ASK As Double
        Public Property SSK As Double

        Public Property KWK_zd As Double
        Public Property KWK_b As Double
        Public Property KWK_t As Double
        Public Property KWK_s As Double

        Public Property SigmaWK_zd As Double
        Public Property SigmaWK_b As Double
        Public Property TauWK_t As Double
        Public Property TauWK_s As Double

        Public Property AWK_zd As Double
        Public Property AWK_b As Double
        Public Property AWK_t As Double
        Public Property AWK_s As Double

        Public Property AWK As Double
        Public Property SWK As Double

	End Class

End Namespace
