' Shape for a body given directly by inertia and mass instead of by dimensions, convertible to and
' from the library AllgemeineKoerperForm. The copy constructor takes the values from a library
' entity, and InEntitaetLaden creates a new one from them.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums


Namespace V4_3.MassentraegheitsRechner.Formen
    Public Class AllgemeineTraegheit
        Inherits KoerperForm

        Public Property Traegheit As Double
        Public Property Masse As Double

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Erstellt eine Kopie der übergebenen Entitaet
        ''' </summary>
        Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
            ' Any other KoerperForm subtype fails with a TypeAccessException naming both types;
            ' Nothing also fails the test, and building the message then raises a
            ' NullReferenceException from GetType. After this check TryCast cannot return Nothing.
            If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm Then Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , Konstruktor von Typ: {Me.GetType.ToString}")
            Dim k = TryCast(entitaet, DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm)
            Traegheit = k.Traegheit
            Masse = k.Masse
        End Sub

        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return 99
            End Get
        End Property

        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            Return New DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm() With {
                .Masse = Masse,
                .Traegheit = Traegheit}
        End Function

    End Class
End Namespace
