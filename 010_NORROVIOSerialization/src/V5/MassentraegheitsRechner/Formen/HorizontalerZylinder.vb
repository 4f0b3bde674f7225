' Stores a horizontal cylinder by length, outer diameter and inner diameter, and copies these
' three values between itself and the library's G.HorizontalerZylinder.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner.Formen
    Public Class HorizontalerZylinder
        Inherits KoerperForm

        Public Property Laenge As Double

        Public Property AussenDurchmesser As Double

        Public Property InnenDurchmesser As Double


        ''' <summary>
        ''' Lets Einzelkoerper.InEntitaetLaden set the entity's Koerperform without a type test.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp() As Z.Koerperform
            Get
                Return Z.Koerperform.HorizontalerZylinder
            End Get
        End Property

        ''' <summary>
        ''' Needed by XML deserialisation and by the upgrade in GesamtSystem.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Throws TypeAccessException unless the entity really is a G.HorizontalerZylinder, so a
        ''' FormTyp that disagrees with the runtime type is caught here rather than as an invalid
        ''' cast.
        ''' </summary>
        Public Sub New(entitaet As G.KoerperForm)
            If Not TypeOf entitaet Is G.HorizontalerZylinder Then
                Throw New System.TypeAccessException(
                    $"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , " &
                    $"Konstruktor von Typ: {Me.GetType.ToString}")
            End If
            Dim entity As G.HorizontalerZylinder = entitaet

            Laenge = entity.Laenge
            AussenDurchmesser = entity.AussenDurchmesser
            InnenDurchmesser = entity.InnenDurchmesser
        End Sub

        Public Overrides Function InEntitaetLaden() As G.KoerperForm
            Return New G.HorizontalerZylinder() With {
                .Laenge = Laenge,
                .AussenDurchmesser = AussenDurchmesser,
                .InnenDurchmesser = InnenDurchmesser
            }
        End Function
    End Class
End Namespace
