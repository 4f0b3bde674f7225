' Shape with length, height and depth. The entity constructor copies them in from an
' Entities.Quader, and InEntitaetLaden copies them out to a new one.
Imports Nova.Tools

Namespace V4_2.MassentraegheitsRechner.Formen
    Public Class Quader
        Inherits KoerperForm

#Region " Properties "

        Public Property Laenge As Double
        Public Property Hoehe As Double
        Public Property Tiefe As Double

#End Region

        ''' <summary>
        ''' KoerperForm.AusEntitaetEinlesen routes QUADER entities here, and this value is written
        ''' into the entity's Koerperform on save.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.QUADER
            End Get
        End Property


        Sub New()
        End Sub

        Public Sub New(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

            ' Guards the implicit downcast; a wrong entity type raises TypeAccessException naming
            ' both types.
            If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.Quader Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim k As NORROVIO.DriveControl.Rechner.Mtr.Entities.Quader = entitaet
                Laenge = k.Laenge
                Hoehe = k.Hoehe
                Tiefe = k.Tiefe
            End If

        End Sub

        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            ' Every call returns a new entity holding the current three dimensions.
            Return New DriveControl.Rechner.Mtr.Entities.Quader With {.Hoehe = Hoehe, .Laenge = Laenge, .Tiefe = Tiefe}
        End Function

    End Class
End Namespace
