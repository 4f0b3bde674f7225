' Carries a single Durchmesser between the DriveControl Kugel entity and this serializable form.
' The entity constructor copies it in after checking the entity's class, and InEntitaetLaden
' returns a new entity holding it. FormTyp is the tag KoerperForm.AusEntitaetEinlesen selects this
' class by.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_4.MassentraegheitsRechner.Formen

Public Class Kugel
    Inherits KoerperForm


    '---------- Controls + Properties ----------

    Public Property Durchmesser As Double

    Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
        Get
            Return DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
        End Get
    End Property

#Region "Konverter"
    Public Sub New()

    End Sub
    Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

        ' An entity of any other class throws TypeAccessException, so the narrowing assignment
        ' below cannot fail.
        If Not TypeOf (entitaet) Is DriveControl.Rechner.Mtr.Entities.Kugel Then _
        Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))

        Dim Objekt As DriveControl.Rechner.Mtr.Entities.Kugel = entitaet

        Me.Durchmesser = Objekt.Durchmesser

    End Sub

#End Region

    Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
        Return New DriveControl.Rechner.Mtr.Entities.Kugel() With
       {
        .Durchmesser = Durchmesser
       }
    End Function

End Class

End Namespace
