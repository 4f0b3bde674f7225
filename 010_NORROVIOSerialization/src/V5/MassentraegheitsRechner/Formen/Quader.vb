' Stores a rectangular block by length, height and depth, and copies the three values between
' itself and the library's G.Quader.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner.Formen
    Public Class Quader
        Inherits KoerperForm


        Public Property Laenge As Double

        Public Property Hoehe As Double

        Public Property Tiefe As Double


        Public Overrides ReadOnly Property FormTyp() As Z.Koerperform
            Get
                Return Z.Koerperform.Quader
            End Get
        End Property


        ''' <summary>
        ''' Parameterless form required for XML deserialisation.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Only a G.Quader passes; any other entity type raises TypeAccessException with both type
        ''' names in the message.
        ''' </summary>
        Public Sub New(entitaet As G.KoerperForm)
            If Not TypeOf entitaet Is G.Quader Then
                Throw New System.TypeAccessException(
                    $"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , " &
                    $"Konstruktor von Typ: {Me.GetType.ToString}")
            End If
            Dim entity As G.Quader = entitaet

            Laenge = entity.Laenge
            Hoehe = entity.Hoehe
            Tiefe = entity.Tiefe
        End Sub

        ''' <summary>
        ''' The order of properties in the initializer does not matter; each value goes to the
        ''' property of the same name.
        ''' </summary>
        Public Overrides Function InEntitaetLaden() As G.KoerperForm
            Return New G.Quader With {
                .Hoehe = Hoehe,
                .Laenge = Laenge,
                .Tiefe = Tiefe
            }
        End Function
    End Class
End Namespace
