' Shape whose mass and inertia are copied in from an Entities.AllgemeineKoerperForm by the entity
' constructor and written back into a new one by InEntitaetLaden.
Imports Nova.Tools
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_2.MassentraegheitsRechner.Formen
    ''' <summary>
    ''' Shape given directly by moment of inertia and mass instead of by geometry. It is saved as
    ''' AllgemeineTraegheit.
    ''' </summary>
    Public Class AllgemeineTraegheit
        Inherits KoerperForm

#Region " Properties "

        Public Property Traegheit As Double
        Public Property Masse As Double

        ''' <summary>
        ''' Parameterless constructor for XmlSerializer and for
        ''' GesamtSystem.FillFromPreviousVersion, which creates the shape empty and fills it
        ''' afterwards.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

            ' The type check guards the implicit downcast below; any other entity type raises
            ' TypeAccessException naming both the given and the constructing type.
            If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim k As NORROVIO.DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm = entitaet
                Traegheit = k.Traegheit
                Masse = k.Masse
            End If

        End Sub


#End Region

        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
            End Get
        End Property

        ''' <summary>
        ''' Returns a new entity on each call, so later changes to it do not reach this object.
        ''' </summary>
        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            Return New DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm With {
                .Masse = Masse,
                .Traegheit = Traegheit
            }
        End Function
    End Class
End Namespace
