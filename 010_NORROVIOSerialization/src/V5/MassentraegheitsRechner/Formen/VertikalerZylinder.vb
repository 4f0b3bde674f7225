' Stores a vertical cylinder by length, outer diameter and inner diameter, and copies these values
' between itself and the library's G.VertikalerZylinder.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner.Formen
    Public Class VertikalerZylinder
        Inherits KoerperForm


        Public Property Laenge As Double

        Public Property AussenDurchmesser As Double

        Public Property InnenDurchmesser As Double


        ''' <summary>
        ''' Holds the same data as HorizontalerZylinder; only this value and the library type tell
        ''' the two orientations apart.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp() As Z.Koerperform
            Get
                Return Z.Koerperform.VertikalerZylinder
            End Get
        End Property

        ''' <summary>
        ''' Used when XML deserialisation or the upgrade in GesamtSystem creates an empty instance
        ''' to fill.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Throws TypeAccessException unless given a G.VertikalerZylinder; passing a horizontal
        ''' cylinder fails here even though the fields match.
        ''' </summary>
        Public Sub New(entitaet As G.KoerperForm)
            If Not TypeOf entitaet Is G.VertikalerZylinder Then
                Throw New System.TypeAccessException(
                    $"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , " &
                    $"Konstruktor von Typ: {Me.GetType.ToString}")
            End If
            Dim entity As G.VertikalerZylinder = entitaet

            Laenge = entity.Laenge
            AussenDurchmesser = entity.AussenDurchmesser
            InnenDurchmesser = entity.InnenDurchmesser
        End Sub

        Public Overrides Function InEntitaetLaden() As G.KoerperForm
            Return New G.VertikalerZylinder With {
                .Laenge = Laenge,
                .InnenDurchmesser = InnenDurchmesser,
                .AussenDurchmesser = AussenDurchmesser
            }
        End Function
    End Class
End Namespace
