' Declares a behaviour-free data class that groups identifying text and numbers, four bearing
' entries with correction values, and geometric values into one record.
Namespace Entities
    ''' <summary>
    ''' Plain property holder with no logic or checks. Numbers default to 0 and strings to Nothing,
    ''' so an unset correction factor reads as 0, not as missing.
    ''' </summary>
    Public Class GetriebeWinkelPrecision
#Region " Properties "
        Public Property Winkel_typ As String
        Public Property Winkel_bg As Integer
        Public Property Winkel_iw As Integer
        Public Property winkel_stufentyp As Double
        ''' <summary>
        ''' Each of the four bearing entries pairs a String with the Double correction on the
        ''' following line, and nothing links the two, so setting one leaves the other at its
        ''' default.
        ''' </summary>
        Public Property Winkel_lager_an_a As String
        Public Property Lager_an_a_korrektur As Double
        Public Property Winkel_lager_an_b As String
        Public Property Lager_an_b_korrektur As Double
        Public Property Winkel_lager_ab_a As String
        Public Property Lager_ab_a_korrektur As Double
        Public Property Winkel_lager_ab_b As String
        Public Property Lager_ab_b_korrektur As Double
        ''' <summary>
        ''' The eight f values cover each combination of Ritzel or Rad, Fa or Fr, and OB or IB, one
        ''' property apiece.
        ''' </summary>
        Public Property f1_Ritzel_Fa_OB As Double
        Public Property f2_Ritzel_Fa_IB As Double
        Public Property f3_Ritzel_Fr_OB As Double
        Public Property f4_Ritzel_Fr_IB As Double
        Public Property f5_Rad_Fa_OB As Double
        Public Property f6_Rad_Fa_IB As Double
        Public Property f7_Rad_Fr_OB As Double
        Public Property f8_Rad_Fr_IB As Double
        ''' <summary>
        ''' These values come as separate Ritzel and Rad properties, with no check relating one to
        ''' the other.
        ''' </summary>
        Public Property dw_Ritzel As Double
        Public Property dw_Rad As Double
        Public Property l1_Ritzel As Double
        Public Property l4_Rad As Double
        Public Property lab_Ritzel As Double
        Public Property lab_Rad As Double

#End Region
    End Class
End Namespace
