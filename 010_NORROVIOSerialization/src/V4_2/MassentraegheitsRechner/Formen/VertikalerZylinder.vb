' Works like HorizontalerZylinder with the same three dimensions. It converts to and from
' Entities.VertikalerZylinder and reports its own form type, so the two cylinders stay distinct on
' save and load.
Imports Nova.Tools

Namespace V4_2.MassentraegheitsRechner.Formen
    ''' <summary>
    ''' Cylinder shape reported as VertikalerZylinder. Its fields match the entity one to one.
    ''' </summary>
    Public Class VertikalerZylinder
        Inherits KoerperForm

#Region " Properties "

        Public Property Laenge As Double
        Public Property AussenDurchmesser As Double
        Public Property InnenDurchmesser As Double

#End Region

        ''' <summary>
        ''' KoerperForm.AusEntitaetEinlesen checks for this value to build this class rather than
        ''' HorizontalerZylinder.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
            Get
                Return DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
            End Get
        End Property

        ''' <summary>
        ''' Empty constructor for XmlSerializer and for the upgrade from the 4.1 shape.
        ''' </summary>
        Sub New()
        End Sub

        Public Sub New(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)

            ' Any entity not of type Entities.VertikalerZylinder raises TypeAccessException before
            ' the downcast.
            If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.VertikalerZylinder Then
                Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
            Else
                Dim k As NORROVIO.DriveControl.Rechner.Mtr.Entities.VertikalerZylinder = entitaet
                Laenge = k.Laenge
                AussenDurchmesser = k.AussenDurchmesser
                InnenDurchmesser = k.InnenDurchmesser
            End If

        End Sub


        Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
            ' Builds a new entity on each call from the current length and diameters.
            Return New DriveControl.Rechner.Mtr.Entities.VertikalerZylinder With {
                    .Laenge = Laenge,
                    .InnenDurchmesser = InnenDurchmesser,
                    .AussenDurchmesser = AussenDurchmesser
                }
        End Function
    End Class
End Namespace
