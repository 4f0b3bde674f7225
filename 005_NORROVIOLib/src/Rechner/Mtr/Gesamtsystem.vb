Imports Nova.Types
Imports Nova.Tools
Imports Nova.Web
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace Rechner.Mtr
    ''' <summary>
    ''' Keeps two parallel lists in the same order: the wrapper bodies and the entity's bodies.
    ''' Every add, remove and overwrite touches both, so the indices stay aligned.
    ''' </summary>
    Public Class Gesamtsystem

#Region "Member"

        Private _einzelkoerperListe As List(Of Einzelkoerper)
        Private _Entity As DriveControl.Rechner.Mtr.Entities.Gesamtsystem

#End Region

#Region "Methoden"

        ''' <summary>
        ''' Konstruktor
        ''' </summary>
        ''' <param name="entity">Entitätsgerüst</param>
        Public Sub New(entity As NORROVIO.DriveControl.Rechner.Mtr.Entities.Gesamtsystem)
            _Entity = entity
            ' A missing entity is replaced by an empty one, so Entity is never Nothing afterwards.
            If Me.Entity Is Nothing Then _Entity = New DriveControl.Rechner.Mtr.Entities.Gesamtsystem

            'Da die Entitäten auch von extern befüllt werden können, müssen die EW-Objekte noch initial angelegt werden
            Dim entityEinzelkoerperListe As List(Of DriveControl.Rechner.Mtr.Entities.EinzelKoerper) = Me.Entity.EinzelkoerperListe()
            ' Rebuilds the wrapper list from the entity list, which restores the parallel order
            ' before the first calculation.
            EinzelkoerperListe = entityEinzelkoerperListe.Select(Function(ek) New Einzelkoerper(ek)).ToList

            Berechne()
        End Sub

        Public ReadOnly Property Entity() As DriveControl.Rechner.Mtr.Entities.Gesamtsystem
            Get
                Return _Entity
            End Get
        End Property

        ''' <summary>
        ''' Entfernt bei einem Gesamtsystem alle Einzelkoerper
        ''' </summary>
        Public Sub ResetEinzelkoerper()
            EinzelkoerperListe.Clear()
            Entity.EinzelkoerperListe.Clear()
        End Sub

        ''' <summary>
        ''' Entfernt einen Einzeltkoerper aus dem Gesamtsystem
        ''' </summary>
        ''' <param name="koerper">Entfernenswerter Einzelkoerper</param>
        ''' <returns>Entfernung erfolgreich = True</returns>
        Public Function EinzelkoerperEntfernen(ByVal koerper As Einzelkoerper) As Boolean
            ' AndAlso skips the entity list when the wrapper is not found. If the wrapper is
            ' removed but the entity is not, False is returned and the wrapper stays removed.
            If EinzelkoerperListe.Remove(koerper) = True AndAlso Me.Entity.EinzelkoerperListe.Remove(koerper.Entity) = True Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Überschreibt einen Einzelkoerpers aus dem Gesamtsystem
        ''' </summary>
        ''' <param name="koerper">Überschreibender Koerper</param>
        ''' <param name="index">Zu überschreibender Index</param>
        Public Sub EinzelkoerperUeberschreiben(ByVal koerper As Einzelkoerper, ByVal index As Integer)
            ' The index must be valid in both lists. An out-of-range index throws at the first
            ' assignment, before either list changes.
            EinzelkoerperListe(index) = koerper
            Me.Entity.EinzelkoerperListe(index) = koerper.Entity
        End Sub

        ''' <summary>
        ''' Fügt einen Einzelkoerper dem Gesamtsystem hinzu
        ''' </summary>
        ''' <param name="koerper">Hinzuzufügender Koerper</param>
        Public Sub EinzelkoerperHinzufuegen(ByVal koerper As Einzelkoerper)
            EinzelkoerperListe.Add(koerper)
            Me.Entity.EinzelkoerperListe.Add(koerper.Entity)
        End Sub

#End Region

#Region "Berechne"

        ''' <summary>
        ''' Berechnet das Gesamtsystem. Addiert die Trägheit, die Masse und die Schwerpunkte zusammen.
        ''' </summary>
        Public Sub Berechne()
            ' The totals are reset so that repeated calls do not accumulate.
            Entity.Traegheit = 0
            Entity.Masse = 0
            Entity.Schwerpunkt = 0

            'Addiert alle massegewichteten Schwerpunkte der Einzelkörper auf und teilt die Summe durch die Gesamtmasse
            Dim schwerpunktSumme As Double = 0D

            For Each einzelKoerper As Einzelkoerper In EinzelkoerperListe
                ' Each body is recalculated first, so its mass and inertia are current.
                einzelKoerper.Berechne()
                ' A negative Vorzeichen subtracts the body's inertia and mass from the totals.
                Entity.Traegheit += einzelKoerper.Entity.Traegheit * einzelKoerper.Entity.Vorzeichen
                Entity.Masse += einzelKoerper.Entity.Masse * einzelKoerper.Entity.Vorzeichen

                ' Mass 2 at 0.1 and mass 3 at 0.4 give 1.4 / 5 = 0.28 before
                ' AbweichenderStartpunkt is added.
                schwerpunktSumme += einzelKoerper.Schwerpunkt * einzelKoerper.Entity.Masse * einzelKoerper.Entity.Vorzeichen
            Next

            ' Receives the signed total mass, so bodies with a negative Vorzeichen also reduce the
            ' divisor there.
            BerechneErsatzRadiusUndWinkel(Entity.Masse)

            ' Also reached when signed masses cancel exactly. The centre is then 0 instead of a
            ' division by zero.
            If Entity.Masse = 0 Then
                Entity.Schwerpunkt = 0
            Else
                Entity.Schwerpunkt = schwerpunktSumme / Entity.Masse + Entity.AbweichenderStartpunkt
            End If
        End Sub

        ''' <summary>
        ''' Berechnet den Ersatzradius und den Ersatzwinkel
        ''' </summary>
        ''' <param name="gesamtMasse">Gesamtmasse des zu berechnenden Koerpersystems</param>
        ''' <remarks>
        ''' Vorbedingung ist, dass die als zusammengefasst deklarierten Einzelkoerper einen gemeinsamen Mittelpunkt haben
        ''' </remarks>
        Private Sub BerechneErsatzRadiusUndWinkel(ByVal gesamtMasse As Double)
            Dim anzahlEinzelKoerper As Int32 = EinzelkoerperListe.Count
            ' VB array bounds are upper indices, so these arrays hold one slot more than there are
            ' bodies. The last slot stays unused.
            Dim aktWinkelIn360Grad(anzahlEinzelKoerper) As Double
            Dim xKomponente(anzahlEinzelKoerper) As Double
            Dim yKomponente(anzahlEinzelKoerper) As Double
            Dim xSumme As Double = 0.0
            Dim ySumme As Double = 0.0

            For i = 0 To anzahlEinzelKoerper - 1
                aktWinkelIn360Grad(i) = EinzelkoerperListe(i).Entity.ErsatzWinkel
                ' Only reduces angles from above. Negative angles pass unchanged, which cos and
                ' sin handle.
                While aktWinkelIn360Grad(i) >= 360.0
                    aktWinkelIn360Grad(i) -= 360
                End While
            Next

            For i = 0 To anzahlEinzelKoerper - 1
                Dim lokalerRadius As Double = EinzelkoerperListe(i).Entity.ErsatzRadius

                ' Converts degrees to radians. Each body becomes a vector of its ErsatzRadius at
                ' its angle.
                xKomponente(i) = lokalerRadius * Math.Cos(Math.PI / 180 * aktWinkelIn360Grad(i))
                yKomponente(i) = lokalerRadius * Math.Sin(Math.PI / 180 * aktWinkelIn360Grad(i))
            Next

            Dim lokaleMasse As Double
            For i = 0 To anzahlEinzelKoerper - 1
                ' Each vector is weighted by the signed mass.
                lokaleMasse = EinzelkoerperListe(i).Entity.Masse * EinzelkoerperListe(i).Entity.Vorzeichen

                xSumme += lokaleMasse * xKomponente(i)
                ySumme += lokaleMasse * yKomponente(i)
            Next

            If gesamtMasse = 0 Then
                Entity.ErsatzRadius = 0
            Else
                ' Length of the summed vector divided by the total mass. Two bodies of mass 1 at
                ' radius 0.1, at angles 0 and 90, give √0.02 / 2 ≈ 0.0707.
                Entity.ErsatzRadius = Math.Sqrt((xSumme ^ 2) + (ySumme ^ 2)) / gesamtMasse

                ' Rounding residue from cancelling vectors is treated as no offset.
                If Entity.ErsatzRadius < 0.0000001 Then
                    Entity.ErsatzRadius = 0
                End If
            End If


            ' With no offset the angle has no meaning, so it is set to 0.
            If Entity.ErsatzRadius = 0 Then
                Entity.ErsatzWinkel = 0
                Exit Sub
            Else
                xSumme = xSumme / (gesamtMasse * Entity.ErsatzRadius)
                ySumme = ySumme / (gesamtMasse)
            End If

            Entity.ErsatzWinkel = Einzelkoerper.BerechneErsatzWinkelAusXYErsetzungen(xSumme, ySumme)

            ''Winkel nach oben verschoben, wenn winkel negativ ist
            If Entity.ErsatzWinkel < 0 Then Entity.ErsatzWinkel += 360

            ' Tiny positive angles are snapped to 0. Values just below 360 are kept.
            If Entity.ErsatzWinkel < 0.0001 Then
                Entity.ErsatzWinkel = 0
            End If
        End Sub

#End Region

#Region "Properties"

        Public Property EinzelkoerperListe() As List(Of Einzelkoerper)
            Get
                If _einzelkoerperListe Is Nothing Then _einzelkoerperListe = New List(Of Einzelkoerper)
                Return _einzelkoerperListe
            End Get
            Set(ByVal value As List(Of Einzelkoerper))
                _einzelkoerperListe = value
            End Set
        End Property

#End Region

    End Class
End Namespace
