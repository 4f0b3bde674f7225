' Value-type key of eight fields. GetHashCode hashes an anonymous type whose members are all
' marked Key, so structures with equal field values produce equal hash codes.
Imports NORROVIO.DriveControl.Entities

Namespace Models
Public Structure BerechnetesLagerGetriebe

    Public Property Serie As String
    Public Property Baugroesse As Double
    Public Property Uebersetzung As Double
    Public Property Typ_Stufen As Double
    Public Property OP_AbW As GetriebeAbtriebswelle
    Public Property OP_AbF As String
    Public Property ST_MW As String
    Public Property I_winkel As Double

    ''' <summary>
    ''' Equals is not overridden, so the default ValueType field-by-field comparison pairs with this
    ''' hash.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return New With {Key Serie, Key Baugroesse, Key Uebersetzung, Key Typ_Stufen, Key OP_AbW, Key OP_AbF, Key ST_MW, Key I_winkel}.GetHashCode()
    End Function
End Structure
End Namespace
