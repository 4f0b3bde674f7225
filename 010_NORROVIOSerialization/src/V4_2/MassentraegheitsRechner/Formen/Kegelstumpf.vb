' Shape with height and lower and upper diameter, converted to and from Entities.Kegelstumpf. The
' entity constructor copies the three values in, and InEntitaetLaden writes them to a new entity.
Imports Nova.Tools

Namespace V4_2.MassentraegheitsRechner.Formen
    Public Class Kegelstumpf
        Inherits KoerperForm

#Region " Properties "

        Public Property Hoehe As Double
        Public Property DurchmesserUnten As Double
        Public Property DurchmesserOben As Double

#End Region

        ''' <summary>
        ''' Reports KEGELSTUMPF, the value under which KoerperForm.AusEntitaetEinlesen routes
        ''' entities to this class.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.KEGELSTUMPF
            End Get
        End Property

        Sub New()
        End Sub

        Public Sub New(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

            ' The TypeOf test guards the implicit conversion to Entities.Kegelstumpf; the message
            ' names the received and the expected class.
            If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.Kegelstumpf Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim k As NORROVIO.DriveControl.Rechner.Mtr.Entities.Kegelstumpf = entitaet
                Hoehe = k.Hoehe
                DurchmesserUnten = k.DurchmesserUnten
                DurchmesserOben = k.DurchmesserOben
            End If

        End Sub


        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm

            ' Upper and lower diameter go to the fields of the same name; their order in the
            ' initializer has no effect.
            Return New DriveControl.Rechner.Mtr.Entities.Kegelstumpf With {
                        .Hoehe = Hoehe,
                        .DurchmesserOben = DurchmesserOben,
                        .DurchmesserUnten = DurchmesserUnten
                    }

        End Function
    End Class
End Namespace
