' Plain data holder for one Ritzel record with no behavior: string descriptors and numeric values
' are set independently, and nothing here checks them against each other.
Namespace Entities
Public Class Ritzel

    ''' <summary>
    ''' Kept as a String, separate from the Double Modul below; no code here converts or compares
    ''' the two.
    ''' </summary>
    Public Property mn As String
    Public Property Schnittstelle_Getriebe As String
    Public Property Schnittstelle_Ritzel As String
    Public Property Ritzel_Typ As String 'FE, FA
    Public Property Schnittstelle_Norm As String 'Din,..
    ''' <summary>
    ''' Set independently of mn, so a change to one is not reflected in the other.
    ''' </summary>
    Public Property Modul As Double
    Public Property Zaehnezahl As Integer
    Public Property Schraegungswinkel As Double
    Public Property Profilverschiebung As Double
    Public Property Waelzkreisdurchmesser As Double
    Public Property Lastangriffspunkt_A As Double
    Public Property Gesamtbreite As Double
    Public Property Verzahnungsbreite As Double
    Public Property J_Ritzel As Double
    Public Property Tmax_Ritzel As Double
    Public Property Tmax_Schnittstelle As Double
    Public Property AnbaubarAn As String

End Class
End Namespace
