' Stores a body given directly by its moment of inertia and mass, and copies both values from and
' to the library's G.AllgemeineKoerperForm.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner.Formen
    Public Class AllgemeineTraegheit
        Inherits KoerperForm

        Public Property Traegheit As Double

        Public Property Masse As Double


        ''' <summary>
        ''' Parameterless form needed by XML deserialisation and by the V4_4 upgrade in
        ''' GesamtSystem.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Takes the entity as the base type passed in by KoerperForm.AusEntitaetEinlesen and
        ''' throws TypeAccessException unless it is a G.AllgemeineKoerperForm; this check ensures
        ''' the implicit conversion below succeeds.
        ''' </summary>
        Public Sub New(entitaet As G.KoerperForm)
            If Not TypeOf entitaet Is G.AllgemeineKoerperForm Then
                Throw New System.TypeAccessException(
                    $"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , " &
                    $"Konstruktor von Typ: {Me.GetType.ToString}")
            End If
            Dim entity As G.AllgemeineKoerperForm = entitaet

            Traegheit = entity.Traegheit
            Masse = entity.Masse
        End Sub

        Public Overrides Function InEntitaetLaden() As G.KoerperForm
            Return New G.AllgemeineKoerperForm With {
                .Masse = Masse,
                .Traegheit = Traegheit
            }
        End Function

        Public Overrides ReadOnly Property FormTyp() As Z.Koerperform
            Get
                Return Z.Koerperform.AllgemeineTraegheit
            End Get
        End Property
    End Class
End Namespace
