Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NV.VerlaufsKurvenArt


Namespace NORROVIO.Calc.Ergebnisse

  ''' <summary>
  ''' Enthält die berechneten Ausgabewerte der Berechnungen
  ''' </summary>
  ''' <remarks>
  ''' Untergeordnetes Objekt von Berechnung. Wird über die Property Berechnung.Ergebnisse angesprochen.
  ''' </remarks>
  Public Class Ergebnisse
    ''' <remarks>
    ''' Jedem KalkParam ist ein Richtwert zugeordnet 
    ''' </remarks>
    ''' <summary>
    ''' Berechnungsergebnisse, NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse
    ''' </summary>
    ''' <returns>Berechnungsergebnisse</returns>
    Public Property Werte As Berechnungsergebnisse
    ''' <summary>
    ''' NORROVIO.DriveControl.Regelstrecke.Messuhren.Messuhr0
    ''' </summary>
    Public Property Messuhr0 As Messuhr0
    '''  <summary>
    ''' Liste mit den zu berechnenden Messuhren
    ''' </summary>
    ''' <returns>List(Of Messuhr)</returns>
    Public Property Messuhren As List(Of DriveControl.Regelstrecke.Messuhren.Messuhr)
    ''' <summary>
    ''' Der für die Anzeige benötigte Produktschlüssel
    ''' </summary>
    Public Property Produktschlüssel As String

  End Class


End Namespace
