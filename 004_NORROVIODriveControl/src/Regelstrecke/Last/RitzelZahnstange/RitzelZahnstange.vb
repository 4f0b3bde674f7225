Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Regelstrecke.Last.RitzelZahnstange

    ''' <summary>
    ''' Rack-and-pinion load. Besides its own geometry, it takes an offset from the chosen gearbox's
    ''' output dimensions through FillFensaniaGetriebeProperties.
    ''' </summary>
    Public Class RitzelZahnstange
        Implements Applikationen.IFillableEntity

        Public Property A As Double     '[m²] Querschnitt
        Public Property d As Double     '[m] Ritzelteilkreisdurchmesser
        Public Property Jr As Double    '[kgm²] Massenträgheitsmoment des Ritzels
        Public Property Beta As Double  'Neigung der Zahnflanke
        Public Property Alpha As Double   '[°] Zahnstangenneigung
        Public Property Mi As Double  '[RAD] Umschlingungswinkel
        Public Property Eta As Double   '[-] Wirkungsgrad
        Public Property Linearsteifigkeit As Double
        Public Property m As Double   '[kg]
        Public Property Fp As Double  '[N] Vorspannung
        Public Property mC As Double  '[kg]
        Public Property Fc As Double  '[N]
        '### NEU FÜR ANBINDUNG RODRIVE ###
        Public Property FensaniaRitzelVerwenden As Boolean
        Public Property RitzelAnbaubar As Boolean
        Public Property Ritzel As Entities.Ritzel
        ''' <summary>
        ''' Set only by FillFensaniaGetriebeProperties; it is zero whenever no gearbox is given.
        ''' </summary>
        Public Property deltaLba As Double

        Public Sub FillFensaniaGetriebeProperties(fensaniaGetriebe As Getriebe.FensaniaGetriebe) Implements Applikationen.IFillableEntity.FillFensaniaGetriebeProperties
            ' Without a gearbox the offset is reset to zero, so no value from an earlier gearbox
            ' carries over.
            If fensaniaGetriebe Is Nothing Then
                deltaLba = 0
                Exit Sub
            End If
            ' Difference of two output dimensions, e.g. lb 120 and la 80 give 40; it turns
            ' negative when la exceeds lb.
            deltaLba = fensaniaGetriebe.GetriebeAbtrieb.Abtrieb_lb - fensaniaGetriebe.GetriebeAbtrieb.Abtrieb_la
        End Sub

    End Class

End Namespace
