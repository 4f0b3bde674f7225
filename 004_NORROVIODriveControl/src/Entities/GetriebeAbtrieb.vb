' Holds the data of one output shaft: dimensions, material values, bearing names with correction
' factors, and up to three notch slots. Each slot k1 to k3 carries a position, FKM and DIN ID
' numbers and one referenced object of each notch kind. The class offers two copy paths. Clone is
' a shallow memberwise copy. GetClone builds on Clone and then gives the copy its own notch
' objects.
Namespace Entities

''' <summary>
''' The Serializable attribute lets serializers that honour it write this object, but any notch
''' object that is set must itself be serializable for that to succeed.
''' </summary>
<Serializable()> _
Public Class GetriebeAbtrieb
    Implements ICloneable

    Public Property Abtrieb_typ As String
    Public Property Abtrieb_bg As Integer
    Public Property Abtrieb_stufentyp As Double
    Public Property Abtrieb_op_abf As String
    Public Property Abtrieb_op_abw As String
    Public Property Abtrieb_lager_a As String
    Public Property Lager_a_korrektur As Double
    Public Property Abtrieb_lager_b As String
    Public Property Lager_b_korrektur As Double
    Public Property Abtrieb_anordnung As String
    Public Property Abtrieb_lager_b_a As Double
    Public Property Abtrieb_la As Double
    Public Property Abtrieb_lb As Double
    Public Property Abtrieb_Mk_max As Double
    Public Property Abtrieb_Fa_max As Double
    Public Property Abtrieb_Fv As Double
    Public Property Abtrieb_material As String
    Public Property Abtrieb_l3 As Double
    Public Property Abtrieb_l4 As Double
    Public Property abtrieb_l5 As Double
    Public Property Abtrieb_l6 As Double
    Public Property Abtrieb_b1 As Double
    Public Property Abtrieb_k1_lk As Double
    Public Property Abtrieb_k1_FKM_ID As Double
    ''' <summary>
    ''' Each notch slot stores an ID value and a referenced object as separate properties, and
    ''' nothing in this class keeps the two consistent.
    ''' </summary>
    Public Property Getriebe_Abtrieb_Kerben_FKM_1 As Getriebe_Abtrieb_Kerben_FKM
    Public Property Abtrieb_k1_DIN_ID As Double
    Public Property Getriebe_Abtrieb_Kerben_DIN_1 As Getriebe_Abtrieb_Kerben_DIN
    Public Property Abtrieb_k2_lk As Double
    Public Property Abtrieb_k2_FKM_ID As Double
    Public Property Getriebe_Abtrieb_Kerben_FKM_2 As Getriebe_Abtrieb_Kerben_FKM
    Public Property Abtrieb_k2_DIN_ID As Double
    Public Property Getriebe_Abtrieb_Kerben_DIN_2 As Getriebe_Abtrieb_Kerben_DIN
    Public Property Abtrieb_k2_rz As Double
    Public Property Abtrieb_k3_lk As Double
    Public Property Abtrieb_k3_FKM_ID As Double
    Public Property Getriebe_Abtrieb_Kerben_FKM_3 As Getriebe_Abtrieb_Kerben_FKM
    Public Property Abtrieb_k3_DIN_ID As Double
    Public Property Getriebe_Abtrieb_Kerben_DIN_3 As Getriebe_Abtrieb_Kerben_DIN
    Public Property Abtrieb_k3_intern As Boolean
    Public Property Abtrieb_dr As Double
    Public Property Abtrieb_Rm As Double
    Public Property Abtrieb_Re As Double
    Public Property Passfeder_korrektur As Double
    Public Property Abtrieb_t1 As Double
    Public Property Abtrieb_r As Double
    Public Property D3_OP8 As Double
    Public Property D4_OP8 As Double
    Public Property R_OP8 As Double
    Public Property Kerbart_Pos2 As String
    Public Property DSS As String
    Public Property Rev As Integer

    ''' <summary>
    ''' The copy starts from MemberwiseClone, which copies every value and string field and shares
    ''' object references. Each of the six notch references is then replaced by that notch's own
    ''' GetClone result, so editing a notch on the copy leaves the source untouched. The ?. operator
    ''' keeps an empty slot as Nothing instead of throwing.
    ''' </summary>
    Public Function GetClone() As GetriebeAbtrieb
        Dim OutputGetriebeAbtrieb As GetriebeAbtrieb = CType(Clone(), GetriebeAbtrieb)

        OutputGetriebeAbtrieb.Getriebe_Abtrieb_Kerben_FKM_1 = Getriebe_Abtrieb_Kerben_FKM_1?.GetClone()
        OutputGetriebeAbtrieb.Getriebe_Abtrieb_Kerben_FKM_2 = Getriebe_Abtrieb_Kerben_FKM_2?.GetClone()
        OutputGetriebeAbtrieb.Getriebe_Abtrieb_Kerben_FKM_3 = Getriebe_Abtrieb_Kerben_FKM_3?.GetClone()

        OutputGetriebeAbtrieb.Getriebe_Abtrieb_Kerben_DIN_1 = Getriebe_Abtrieb_Kerben_DIN_1?.GetClone()
        OutputGetriebeAbtrieb.Getriebe_Abtrieb_Kerben_DIN_2 = Getriebe_Abtrieb_Kerben_DIN_2?.GetClone()
        OutputGetriebeAbtrieb.Getriebe_Abtrieb_Kerben_DIN_3 = Getriebe_Abtrieb_Kerben_DIN_3?.GetClone()

        Return OutputGetriebeAbtrieb
    End Function

    ''' <summary>
    ''' The copy and the original share the same six notch objects, so a change to a notch through
    ''' one shows up in the other. Use GetClone when the copy must be independent.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function

End Class

End Namespace
