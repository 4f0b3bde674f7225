' Represents the whole set of bodies for the version 5 mass-inertia calculation and converts it
' three ways: from a library G.Gesamtsystem, back into a new G.Gesamtsystem, and up from the V4_4
' GesamtSystem. Each conversion walks the body list in order, hands each body to Einzelkoerper and
' each shape to a KoerperForm subclass.
Imports NORROVIO.Serialization.V4_4
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner.Formen
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner.Formen
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner
    Public Class GesamtSystem
        Inherits UpgradableEntity


        ''' <summary>
        ''' Stored here under this name but exchanged with the library as AbweichenderStartpunkt.
        ''' </summary>
        Public Property AbweichenderSchwerpunkt As Double

        Public Property EinzelkoerperListe As List(Of Einzelkoerper)

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Always returns an instance whose list is not Nothing; a Nothing entity yields an empty
        ''' system with AbweichenderSchwerpunkt 0.
        ''' </summary>
        Public Shared Function AusEntitaetEinlesen(entitaet As G.Gesamtsystem) As GesamtSystem
            Dim result As New GesamtSystem With {.EinzelkoerperListe = New List(Of Einzelkoerper)}
            If entitaet Is Nothing Then Return result
            result.AbweichenderSchwerpunkt = entitaet.AbweichenderStartpunkt
            ' The entity's list must be set; bodies keep their order, and one body with an unknown
            ' form makes the whole call throw.
            For Each lokal In entitaet.EinzelkoerperListe
                Dim neu As New Einzelkoerper
                neu.AusEntitaetEinlesen(lokal)
                result.EinzelkoerperListe.Add(neu)
            Next
            Return result
        End Function

        ''' <summary>
        ''' The returned list is never Nothing: if EinzelkoerperListe is Nothing, the entity comes
        ''' back with an empty list but with the offset already copied.
        ''' </summary>
        Public Function InEntitaetLaden() As G.Gesamtsystem
            Dim result As New G.Gesamtsystem With {
                .AbweichenderStartpunkt = AbweichenderSchwerpunkt,
                .EinzelkoerperListe = New List(Of G.EinzelKoerper)
            }

            If EinzelkoerperListe Is Nothing Then Return result
            For Each lokal In EinzelkoerperListe
                result.EinzelkoerperListe.Add(lokal.InEntitaetLaden)
            Next
            Return result
        End Function

        ''' <summary>
        ''' Names the V4_4 type that precedes this class in the upgrade chain.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.MassentraegheitsRechner.GesamtSystem)
        End Function
        ''' <summary>
        ''' The base method runs first; previousVersion must be a V4_4 GesamtSystem, because the
        ''' implicit conversion below throws InvalidCastException for any other type.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)
            Dim oldEntity As V4_4.MassentraegheitsRechner.GesamtSystem = previousVersion

            ' Replaces any existing list instead of appending to it.
            EinzelkoerperListe = New List(Of Einzelkoerper)
            For Each oldEkoerper As V4_4.MassentraegheitsRechner.Einzelkoerper In oldEntity.EinzelkoerperListe
                Dim newKoerper As KoerperForm
                ' The comparison uses the exact runtime type, so each of the six V4_4 shape
                ' classes is matched only by itself and not by a subclass.
                Dim type = oldEkoerper.Koerper.GetType
                If type = GetType(V4_4.MassentraegheitsRechner.Formen.AllgemeineTraegheit) Then
                    newKoerper = New Formen.AllgemeineTraegheit()
                ElseIf type = GetType(V4_4.MassentraegheitsRechner.Formen.Kegelstumpf) Then
                    newKoerper = New Formen.Kegelstumpf()
                ElseIf type = GetType(V4_4.MassentraegheitsRechner.Formen.Kugel) Then
                    newKoerper = New Formen.Kugel()
                ElseIf type = GetType(V4_4.MassentraegheitsRechner.Formen.Quader) Then
                    newKoerper = New Formen.Quader()
                ElseIf type = GetType(V4_4.MassentraegheitsRechner.Formen.HorizontalerZylinder) Then
                    newKoerper = New Formen.HorizontalerZylinder()
                ElseIf type = GetType(V4_4.MassentraegheitsRechner.Formen.VertikalerZylinder) Then
                    newKoerper = New Formen.VertikalerZylinder()
                End If

                ' The new V5 shape copies its own dimensions from the old shape; the body's other
                ' fields are then copied one to one below.
                newKoerper.FillFromPreviousVersion(oldEkoerper.Koerper)
                EinzelkoerperListe.Add(New Einzelkoerper With {
                                       .Koerper = newKoerper,
                                       .MaterialID = oldEkoerper.MaterialID,
                                       .Beschreibung = oldEkoerper.Beschreibung,
                                       .Achsenabstand = oldEkoerper.Achsenabstand,
                                       .Dichte = oldEkoerper.Dichte,
                                       .Traegheit = oldEkoerper.Traegheit,
                                       .Masse = oldEkoerper.Masse,
                                       .Vorzeichen = oldEkoerper.Vorzeichen,
                                       .Anzahl = oldEkoerper.Anzahl,
                                       .RaeumlicheVerteilung = oldEkoerper.RaeumlicheVerteilung,
                                       .StartWinkelAlpha = oldEkoerper.StartWinkelAlpha,
                                       .VerteilungsWinkelDelta = oldEkoerper.VerteilungsWinkelDelta,
                                       .AbweichenderSchwerpunkt = oldEkoerper.AbweichenderSchwerpunkt
                                       })
            Next

        End Sub
    End Class
End Namespace
