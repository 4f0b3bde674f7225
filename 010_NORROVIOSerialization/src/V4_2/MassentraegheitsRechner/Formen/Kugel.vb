' Shape with a single diameter, converted to and from Entities.Kugel for
' KoerperForm.AusEntitaetEinlesen and Einzelkoerper.InEntitaetLaden.
Imports Nova.Tools

Namespace V4_2.MassentraegheitsRechner.Formen
    Public Class Kugel
        Inherits KoerperForm

#Region " Properties "

        Public Property Durchmesser As Double

#End Region

        ''' <summary>
        ''' Must match the enum case in KoerperForm.AusEntitaetEinlesen that constructs this class.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.KUGEL
            End Get
        End Property

        ''' <summary>
        ''' Empty constructor used by XmlSerializer and by GesamtSystem.FillFromPreviousVersion.
        ''' </summary>
        Sub New()
        End Sub

        Public Sub New(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

            ' Any other entity type raises TypeAccessException before the diameter is read.
            If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.Kugel Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim k As NORROVIO.DriveControl.Rechner.Mtr.Entities.Kugel = entitaet
                Durchmesser = k.Durchmesser
            End If

        End Sub


        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            ' A fresh entity on each call, holding only the diameter.
            Return New DriveControl.Rechner.Mtr.Entities.Kugel With {.Durchmesser = Me.Durchmesser}
        End Function
    End Class
End Namespace
