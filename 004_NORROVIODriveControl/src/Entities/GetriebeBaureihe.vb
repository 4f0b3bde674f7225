' Holds the descriptive data and preferred defaults of one gearbox series. This includes its name,
' sort order, lubricant and viscosity, preferred options, two limit lifetimes and model flags.
' Apart from ToString, the class has no logic.
Namespace Entities

''' <summary>
''' Class representing Gearbox Baureihe (serie)
''' </summary>
Public Class GetriebeBaureihe

    Public Property Serie As String
    Public Property Link As String
    Public Property Getriebetyp_PF As String
    Public Property Sortierung As Integer
    Public Property MDA As Boolean
    Public Property Getriebelinie_PF As String
    Public Property Schmierstoff As String
    Public Property Viskositaet As String
    Public Property PrioRegel As String
    Public Property Grafik_Produktfilter As String
    Public Property Beschreibung_Produktfilter As String
    Public Property Geraeusch As String
    ''' <summary>
    ''' Lebensende
    ''' </summary>
    Public Property Grenzlebensdauer_Kunde As Integer
    Public Property Grenzlebensdauer_Experte As Integer
    Public Property VorzugVerdrehspiel As String
    Public Property VorzugSchmierung As String
    Public Property VorzugAbtriebswelle As String
    Public Property VorzugAntrieb As String
    Public Property Neues_Thermikmodell As Boolean
    Public Property Spanntyp As String

#Region "Conversion Operators"

    ''' <summary>
    ''' Returning Serie makes lists and combo boxes show the series name. The result is Nothing
    ''' while Serie is unset.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Serie
    End Function

#End Region

End Class

End Namespace
