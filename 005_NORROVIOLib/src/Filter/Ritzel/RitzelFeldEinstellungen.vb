' Holds one shared table that maps each pinion filter field to a setting made of a column name and
' a function that turns a pinion entity into text. The constructor fills the table once, and after
' that it is only read through GetFeldEinstellung. Instance creates the shared object on first
' access.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelFeldEinstellungen

    Private ReadOnly _ritzelFeldEinstellungen As IDictionary(Of RitzelFeld, RitzelFeldEinstellung)

    Public Shared ReadOnly Property Instance As RitzelFeldEinstellungen
        Get
            Return InstanceLazy.Value
        End Get
    End Property

    ' Ensuring thread safety
    Private Shared ReadOnly InstanceLazy As Lazy(Of RitzelFeldEinstellungen) = New Lazy(Of RitzelFeldEinstellungen)()

    ''' <summary>
    ''' Because this constructor is public, callers can also build separate tables alongside
    ''' Instance.
    ''' </summary>
    Public Sub New()
        ' Maps each field to its column name and to the text shown as a selectable option.
        _ritzelFeldEinstellungen = New Dictionary(Of RitzelFeld, RitzelFeldEinstellung) From {
                {RitzelFeld.RitzelTyp, New RitzelFeldEinstellung("Ritzel_Typ", Function(r) r.Ritzel_Typ)},
                {RitzelFeld.Modul, New RitzelFeldEinstellung("Modul", Function(r) r.Modul.ToString)},
                {RitzelFeld.Zaehnezahl, New RitzelFeldEinstellung("Zaehnezahl", Function(r) r.Zaehnezahl.ToString)},
                {RitzelFeld.Schraegungswinkel, New RitzelFeldEinstellung("Schraegungswinkel", Function(r) r.Schraegungswinkel.ToString)}
        }
    End Sub

    Public Function GetFeldEinstellung(feld As RitzelFeld) As RitzelFeldEinstellung
        ' An unmapped field throws KeyNotFoundException.
        Return _ritzelFeldEinstellungen(feld)
    End Function

End Class
End Namespace
