' Holds the whole body list of a calculator file in version 4.2 and moves it in three directions.
' AusEntitaetEinlesen reads a library Gesamtsystem, InEntitaetLaden writes one, and
' FillFromPreviousVersion upgrades the 4.1 GesamtSystem. Each direction walks the body list and
' converts one Einzelkoerper at a time, keeping the order. Shapes are converted by their own
' classes, through KoerperForm.AusEntitaetEinlesen, InEntitaetLaden or FillFromPreviousVersion.
Imports System.Xml.Serialization

Namespace V4_2.MassentraegheitsRechner
    Public Class GesamtSystem
        Inherits UpgradableEntity

#Region " Properties "

        ''' <summary>
        ''' Stored in the entity's AbweichenderStartpunkt in both directions.
        ''' </summary>
        Public Property AbweichenderSchwerpunkt As Double

        Public Property EinzelkoerperListe As List(Of Einzelkoerper)

#End Region

#Region " Shared "

        ''' <summary>
        ''' Always returns a new object with a list; for a Nothing entity the list is empty and
        ''' AbweichenderSchwerpunkt stays 0.
        ''' </summary>
        Public Shared Function AusEntitaetEinlesen(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.Gesamtsystem) As GesamtSystem

            Dim abbild As New GesamtSystem
            abbild.EinzelkoerperListe = New List(Of Einzelkoerper)


            If entitaet Is Nothing Then
                Return abbild
            End If


            abbild.AbweichenderSchwerpunkt = entitaet.AbweichenderStartpunkt
            ' Bodies are appended in entity order, each one filled by
            ' Einzelkoerper.AusEntitaetEinlesen.
            For Each _einzelKoerper In entitaet.EinzelkoerperListe

                Dim einzelKoerperDarst As New Einzelkoerper
                einzelKoerperDarst.AusEntitaetEinlesen(_einzelKoerper)
                abbild.EinzelkoerperListe.Add(einzelKoerperDarst)

            Next

            Return abbild

        End Function

#End Region


#Region " Methods "

#End Region

        ''' <summary>
        ''' A new GesamtSystem leaves EinzelkoerperListe Nothing; the entity then gets an empty
        ''' list.
        ''' </summary>
        Public Function InEntitaetLaden() As NORROVIO.DriveControl.Rechner.Mtr.Entities.Gesamtsystem

            Dim Entitaet As New NORROVIO.DriveControl.Rechner.Mtr.Entities.Gesamtsystem With {
                .AbweichenderStartpunkt = Me.AbweichenderSchwerpunkt
            }

            ' The list is created before the Nothing check, so the entity always carries a list,
            ' which is empty when this object has none.
            Entitaet.EinzelkoerperListe = New List(Of DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
            If EinzelkoerperListe Is Nothing Then Return Entitaet
            For Each kerper In EinzelkoerperListe
                Entitaet.EinzelkoerperListe.Add(kerper.InEntitaetLaden)
            Next

            Return Entitaet
        End Function

        ''' <summary>
        ''' Names the 4.1 GesamtSystem as the preceding version, the type that
        ''' FillFromPreviousVersion casts its argument to.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_1.MassentraegheitsRechner.GesamtSystem)
        End Function

        ''' <summary>
        ''' Base fields are copied first. The body list is then rebuilt from scratch, replacing any
        ''' existing one.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(ByVal previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)
            ' Implicit conversion from Object; an argument of another type raises
            ' InvalidCastException.
            Dim pVersion As V4_1.MassentraegheitsRechner.GesamtSystem = previousVersion

            Me.EinzelkoerperListe = New List(Of Einzelkoerper)

            For Each pEinzelKoerper In pVersion.EinzelkoerperListe

                Dim dVesionKoerper As KoerperForm
                ' Compares exact runtime types, and each of the six 4.1 shapes maps to the 4.2
                ' class of the same name. The new 4.2 instance is created empty so that it can be
                ' filled next.
                Select Case pEinzelKoerper.Koerper.GetType
                    Case GetType(V4_1.MassentraegheitsRechner.Formen.AllgemeineTraegheit)
                        dVesionKoerper = New V4_2.MassentraegheitsRechner.Formen.AllgemeineTraegheit
                    Case GetType(V4_1.MassentraegheitsRechner.Formen.Kegelstumpf)
                        dVesionKoerper = New V4_2.MassentraegheitsRechner.Formen.Kegelstumpf
                    Case GetType(V4_1.MassentraegheitsRechner.Formen.Kugel)
                        dVesionKoerper = New V4_2.MassentraegheitsRechner.Formen.Kugel
                    Case GetType(V4_1.MassentraegheitsRechner.Formen.Quader)
                        dVesionKoerper = New V4_2.MassentraegheitsRechner.Formen.Quader
                    Case GetType(V4_1.MassentraegheitsRechner.Formen.HorizontalerZylinder)
                        dVesionKoerper = New V4_2.MassentraegheitsRechner.Formen.HorizontalerZylinder
                    Case GetType(V4_1.MassentraegheitsRechner.Formen.VertikalerZylinder)
                        dVesionKoerper = New V4_2.MassentraegheitsRechner.Formen.VertikalerZylinder
                End Select

                ' Shape values are carried over by the shape's own upgrade, not by this loop.
                dVesionKoerper.FillFromPreviousVersion(pEinzelKoerper.Koerper)

                ' Body fields keep their names from 4.1 to 4.2, so each is copied directly, with
                ' the upgraded shape in place of the old one.
                Me.EinzelkoerperListe.Add(New Einzelkoerper With {
                    .Koerper = dVesionKoerper,
                    .MaterialID = pEinzelKoerper.MaterialID,
                    .Beschreibung = pEinzelKoerper.Beschreibung,
                    .Achsenabstand = pEinzelKoerper.Achsenabstand,
                    .Dichte = pEinzelKoerper.Dichte,
                    .Traegheit = pEinzelKoerper.Traegheit,
                    .Masse = pEinzelKoerper.Masse,
                    .Vorzeichen = pEinzelKoerper.Vorzeichen,
                    .Anzahl = pEinzelKoerper.Anzahl,
                    .RaeumlicheVerteilung = pEinzelKoerper.RaeumlicheVerteilung,
                    .StartWinkelAlpha = pEinzelKoerper.StartWinkelAlpha,
                    .VerteilungsWinkelDelta = pEinzelKoerper.VerteilungsWinkelDelta,
                    .AbweichenderSchwerpunkt = pEinzelKoerper.AbweichenderSchwerpunkt})

            Next

        End Sub

    End Class
End Namespace
