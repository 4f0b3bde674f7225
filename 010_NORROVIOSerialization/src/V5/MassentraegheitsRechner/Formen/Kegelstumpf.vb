' Stores a truncated cone by its height and its lower and upper diameters, and copies them between
' itself and the library's G.Kegelstumpf.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner.Formen
    Public Class Kegelstumpf
        Inherits KoerperForm


        Public Property Hoehe As Double

        Public Property DurchmesserUnten As Double

        Public Property DurchmesserOben As Double

        Public Overrides ReadOnly Property FormTyp() As Z.Koerperform
            Get
                Return Z.Koerperform.Kegelstumpf
            End Get
        End Property


        Public Sub New()

        End Sub

        ''' <summary>
        ''' Rejects any entity that is not a G.Kegelstumpf with a TypeAccessException that names
        ''' both types; entitaet must not be Nothing, because the message reads its runtime type.
        ''' </summary>
        Public Sub New(entitaet As G.KoerperForm)
            If Not TypeOf entitaet Is G.Kegelstumpf Then
                Throw New System.TypeAccessException(
                    $"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , " &
                    $"Konstruktor von Typ: {Me.GetType.ToString}")
            End If
            Dim entity As G.Kegelstumpf = entitaet

            Hoehe = entity.Hoehe
            DurchmesserUnten = entity.DurchmesserUnten
            DurchmesserOben = entity.DurchmesserOben
        End Sub

        ''' <summary>
        ''' Creates a new library entity on each call, so changes made to that entity do not flow
        ''' back into this object.
        ''' </summary>
        Public Overrides Function InEntitaetLaden() As G.KoerperForm
            Return New G.Kegelstumpf With {
                .Hoehe = Hoehe,
                .DurchmesserOben = DurchmesserOben,
                .DurchmesserUnten = DurchmesserUnten
            }
        End Function
    End Class
End Namespace
