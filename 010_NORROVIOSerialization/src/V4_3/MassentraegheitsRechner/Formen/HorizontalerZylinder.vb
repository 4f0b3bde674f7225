' Shape for a horizontal cylinder described by length, outer diameter and inner diameter,
' convertible to and from the library HorizontalerZylinder entity. FormTyp reports the matching
' enum value, which Einzelkoerper.InEntitaetLaden copies into the library body. The three
' dimensions pass through unchanged in both directions.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_3.MassentraegheitsRechner.Formen
    Public Class HorizontalerZylinder
        Inherits KoerperForm

        Public Property Laenge As Double
        Public Property AussenDurchmesser As Double
        Public Property InnenDurchmesser As Double

        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
            End Get
        End Property

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Erstellt eine Kopie der übergebenen Entitaet
        ''' </summary>
        Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
            ' Same guard as in AllgemeineTraegheit: a wrong subtype throws a TypeAccessException,
            ' so the TryCast below always yields a value.
            If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder Then Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , Konstruktor von Typ: {Me.GetType.ToString}")
            Dim k = TryCast(entitaet, DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder)
            Laenge = k.Laenge
            AussenDurchmesser = k.AussenDurchmesser
            InnenDurchmesser = k.InnenDurchmesser
        End Sub

        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            Return New DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder() With {
                .Laenge = Laenge,
                .AussenDurchmesser = AussenDurchmesser,
                .InnenDurchmesser = InnenDurchmesser}
        End Function
    End Class
End Namespace
