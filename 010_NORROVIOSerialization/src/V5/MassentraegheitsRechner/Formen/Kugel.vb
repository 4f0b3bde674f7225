' Stores a sphere by its single diameter and copies that value between itself and the library's
' G.Kugel.
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports G = NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports Z = NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V5.MassentraegheitsRechner.Formen
    Public Class Kugel
        Inherits KoerperForm

        Public Property Durchmesser As Double

        ''' <summary>
        ''' Fixed value that KoerperForm.AusEntitaetEinlesen switches on to pick this class.
        ''' </summary>
        Public Overrides ReadOnly Property FormTyp() As Z.Koerperform
            Get
                Return Z.Koerperform.Kugel
            End Get
        End Property


        Public Sub New()

        End Sub

        ''' <summary>
        ''' The type test throws TypeAccessException for any other entity type, which also guards
        ''' the implicit narrowing conversion on the next statement.
        ''' </summary>
        Public Sub New(entitaet As G.KoerperForm)
            If Not TypeOf entitaet Is G.Kugel Then
                Throw New System.TypeAccessException(
                    $"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , " &
                    $"Konstruktor von Typ: {Me.GetType.ToString}")
            End If
            Dim entity As G.Kugel = entitaet
            Durchmesser = entity.Durchmesser
        End Sub

        Public Overrides Function InEntitaetLaden() As G.KoerperForm
            Return New G.Kugel With {
                .Durchmesser = Durchmesser
            }
        End Function
    End Class
End Namespace
