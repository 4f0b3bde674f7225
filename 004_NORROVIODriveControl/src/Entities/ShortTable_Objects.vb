' Defines plain data classes for messages, countries, their states and area codes, languages and
' units of measure, which other code fills and reads. Only Land and Language hold any logic. Land
' builds a placeholder country for a mandatory-field entry, and Language formats an indexed link
' from its TDFLink.
Namespace Entities
    Public Class Meldung


        Public Property Meldungscode As String

        Public Property LanguageCodeMeldung As String

        Public Property Seite As Integer
        Public Property Meldungstyp As Meldungsytyp
    End Class

#Region "Neue Liste von"
    Public Class Land
        Public Const ChinaID As Integer = 25
        ''' <summary>
        ''' ID 0 marks the placeholder country built by GetPflichtfeldLand, so by LandID alone a
        ''' placeholder looks like any country whose LandID is also 0.
        ''' </summary>
        Private Const PflichtfeldLandID As Integer = 0

        Public Property LandID As Integer
        Public Property ISO3 As String
        Public Property ISO2 As String
        Public Property Englisch As String
        Public Property Deutsch As String
        ''' <returns>NEUES Land gefüllt mit dem Pflichtfeld-Text</returns>
        Public Shared Function GetPflichtfeldLand(ByVal pflichtFeldText As String) As Land
            ' The same text goes into both the German and the English name, so the placeholder
            ' reads the same in either language; ISO2 and ISO3 stay Nothing.
            Return New Land With {.LandID = Land.PflichtfeldLandID, .Deutsch = pflichtFeldText, .Englisch = pflichtFeldText}
        End Function
    End Class

    Public Class LandesStaat
        Public Property LandID As Integer
        Public Property Staat As String
    End Class

    Public Class LandesAreacode
        Public Property LandID As Integer
        Public Property Areacode As String
    End Class

    Public Class Language
        Public Const NoLanguage As String = "NONE"

        Public Sub New()
        End Sub

        ''' <summary>Erzeugt eine neue Sprache</summary>
        Public Sub New(ByVal bezeichnung As String, ByVal lngIdent As String, ByVal code As String)
            Me.SprachabhängigeBezeichnung = bezeichnung
            Me.LngID = lngIdent
            Me.SprachCode = code
        End Sub


        Public Property SprachabhängigeBezeichnung As String
        Public Property LngID As String
        Public Property SprachCode As String
        Public Property HomepageLink As String
        Public Property ActivationLink As String
        Public Property CADUploadLink As String
        Public Property URLLanguagePart As String
        Public Property Sort As Integer
        Public Property Activ As Boolean

        Public Property NewsLink As String

        Public Property TDFLink As String
        ''' <summary>TDF indexierter Link für den Produktschlüssel</summary>
        Public Function GetTdfLink(produktschluessel As String) As String
            ' No separator check or encoding is applied. With TDFLink "base" and key "K1" the
            ' result is "base/#K1". If TDFLink is Nothing the result is just "/#K1", because VB's
            ' & operator treats Nothing as an empty string.
            Return TDFLink & "/#" & produktschluessel
        End Function
    End Class

    ''' <remarks>Physikalische Einheit der Dimension</remarks>
    Public Class Maß
        Public Property MassID As NORROVIO.DriveControl.Einheiten.Maß
        Public Property MassBezeichnung As String
        Public Property LanguageCode As String
        Public Property PhysikalischeGroessenID As Short

        Public Property DefaultEinheitenIDMetrisch As Short
        Public Property DefaultEinheitenIDUS As Short

    End Class
#End Region


End Namespace
