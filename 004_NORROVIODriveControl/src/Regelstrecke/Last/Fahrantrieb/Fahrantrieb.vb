' Holds the settings of a travel-drive load as plain auto-properties without validation, so every
' value, zero or negative included, is stored exactly as assigned, and any checking falls to the
' code that reads them.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke.Last.Fahrantrieb


    Public Class Fahrantrieb
        Public Property A As Double '[m²]
        Public Property n_r As Integer
        Public Property d_r As Double '[m]
        Public Property J_r As Double '[kg m²]
        Public Property n_rg As Integer
        Public Property d_rg As Double '[m]
        Public Property J_rg As Double '[kg m²]
        Public Property m_F As Double '[kg]
        Public Property mi_R As Double
        Public Property c_R As Double '[N/rad]
        Public Property Eta As Double
        Public Property Typ As FahrantriebTyp
        Public Property F_f As Double
        Public Property Linearsteifigkeit As Double
        Public Property m As Double
        Public Property Fp As Double
        Public Property Fz As Double
        Public Property alpha As Double
        Public Property mc As Double
        '### NEU FÜR ANBINDUNG RODRIVE ###
        Public Property FensaniaRadVerwenden As Boolean
        Public Property RadAnbaubar As Boolean
        ''' <summary>
        ''' Rad stays Nothing until it is assigned, and nothing here ties it to the two flags above.
        ''' </summary>
        Public Property Rad As Entities.Rad

    End Class


End Namespace
