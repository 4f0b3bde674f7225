' Copies a body described only by Traegheit and Masse between the DriveControl entity
' AllgemeineKoerperForm and this serializable form. The entity constructor reads both values in,
' InEntitaetLaden writes them into a fresh entity, and FormTyp supplies the tag that
' KoerperForm.AusEntitaetEinlesen dispatches on.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_4.MassentraegheitsRechner.Formen

Public Class AllgemeineTraegheit
    Inherits KoerperForm


    '---------- Controls + Properties ----------

    Public Property Traegheit As Double

    Public Property Masse As Double

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to build the object when reading.
    ''' </summary>
    Public Sub New()

    End Sub


    Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

        ' Checks the runtime class, not FormTyp, so a mismatched entity throws TypeAccessException
        ' before the implicit narrowing assignment below.
        If Not TypeOf (entitaet) Is DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm Then _
        Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))

        Dim Objekt As DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm = entitaet

        Me.Traegheit = Objekt.Traegheit
        Me.Masse = Objekt.Masse

    End Sub

    Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
        Get
            Return DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
        End Get
    End Property

    Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
        Return New DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm With
        {
        .Masse = Masse,
        .Traegheit = Traegheit
        }
    End Function


End Class

End Namespace
