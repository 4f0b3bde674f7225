' Moves Hoehe, DurchmesserUnten and DurchmesserOben between the DriveControl Kegelstumpf entity
' and this serializable form. The entity constructor copies them in after a type check, and
' InEntitaetLaden copies them into a new entity. FormTyp returns the tag
' KoerperForm.AusEntitaetEinlesen uses to reach the constructor.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_4.MassentraegheitsRechner.Formen


Public Class Kegelstumpf
    Inherits KoerperForm


    '---------- Controls + Properties ----------

    Public Property Hoehe As Double

    Public Property DurchmesserUnten As Double

    Public Property DurchmesserOben As Double

    Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
        Get
            Return DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
        End Get
    End Property

#Region "Konverter"

    Public Sub New()

    End Sub

    Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)


        ' The runtime class decides, not the entity's FormTyp; any other class throws
        ' TypeAccessException naming both types.
        If Not TypeOf (entitaet) Is DriveControl.Rechner.Mtr.Entities.Kegelstumpf Then _
        Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))

        Dim Objekt As DriveControl.Rechner.Mtr.Entities.Kegelstumpf = entitaet

        Me.Hoehe = Objekt.Hoehe
        Me.DurchmesserUnten = Objekt.DurchmesserUnten
        Me.DurchmesserOben = Objekt.DurchmesserOben

    End Sub

#End Region

    Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
        ' Order in the initializer does not matter, because each value goes to the entity property
        ' of the same name.
        Return New DriveControl.Rechner.Mtr.Entities.Kegelstumpf With
       {
        .Hoehe = Hoehe,
        .DurchmesserOben = DurchmesserOben,
        .DurchmesserUnten = DurchmesserUnten
       }
    End Function

End Class

End Namespace
