' Carries user-defined motors between the DriveControl motor entity and the V4_2 serialized form,
' and keeps a list of them in an "emox" file. CustomerMotor copies the motor fields one to one in
' both directions, under shorter property names. FromDriveControl accepts only motors flagged as
' user motors, and ToDriveControl sets that flag again, so a motor that goes out and comes back
' stays importable. ImportMotor looks the motor up in the current repository and inserts it only
' when no matching entry exists.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities

Namespace V4_2.Regelstrecke.EigeneMotoren

    Public Class CustomerMotor
        Inherits UpgradableEntity(Of V4_1.Regelstrecke.EigeneMotoren.CustomerMotor)

        Public Property Hersteller As String
        Public Property Baureihe As String
        Public Property GrundTyp As String
        Public Property SpezialTyp As String
        Public Property TMax As Double
        Public Property T0 As Double
        Public Property nMax As Double
        Public Property TN As Double
        Public Property nN As Double
        Public Property U As Double
        Public Property Spannungstyp As String
        Public Property P As Double
        Public Property J As Double
        Public Property Masse As Double
        Public Property B As Double
        Public Property C As Double
        Public Property E As Double
        Public Property F As Double
        Public Property Form As String
        Public Property K As Double
        Public Property L As Double
        Public Property A_n As Double
        Public Property D_n As Double

        ''' <summary>
        ''' Returns Nothing both for a missing motor and for one whose Benutzer flag is False, so
        ''' every built-in motor yields Nothing and callers must filter those out of any list they
        ''' build.
        ''' </summary>
        Public Shared Function FromDriveControl(motor As Entities.Motor) As CustomerMotor
            If motor Is Nothing OrElse Not motor.Benutzer Then
                Return Nothing
            End If

            Dim result = New CustomerMotor With
                {
                    .Hersteller = motor.Hersteller,
                    .Baureihe = motor.Baureihe,
                    .GrundTyp = motor.GrundTyp,
                    .SpezialTyp = motor.SpezialTyp,
                    .TMax = motor.Max_Drehmoment,
                    .T0 = motor.Stillstandsdrehmoment,
                    .nMax = motor.Max_Drehzahl,
                    .TN = motor.Nenndrehmoment,
                    .nN = motor.Nenndrehzahl,
                    .U = motor.Spannung,
                    .Spannungstyp = motor.Spannungstyp,
                    .P = motor.Leistung,
                    .J = motor.Massenträgheitsmoment,
                    .Masse = motor.Masse,
                    .B = motor.Motorwellenlänge,
                    .C = motor.NutzbareMotorwellenlänge,
                    .E = motor.Zentrierbundlänge,
                    .F = motor.Zentrierbundansatz,
                    .Form = motor.Flanschtyp,
                    .K = motor.Motorgehäuselänge,
                    .L = motor.DurchmesserVierkantmaß,
                    .A_n = motor.DMotorwelle,
                    .D_n = motor.DZentrierbund
                }

            Return result
        End Function

        ''' <summary>
        ''' Returns True when no matching motor was found and this one was inserted, and False when
        ''' a match already existed and nothing was written.
        ''' </summary>
        Public Function ImportMotor() As Boolean
            Dim bereitsVorhanden As Boolean
            Dim motor = GetMotorOrDefault()

            bereitsVorhanden = motor Is Nothing
            If motor Is Nothing Then
                motor = ToDriveControl()
                NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.InsertMotor(motor)
            End If

            Return bereitsVorhanden
        End Function

        ''' <summary>
        ''' Benutzer is forced to True so the new entity counts as a user motor; FromDriveControl
        ''' rejects any motor without that flag.
        ''' </summary>
        Public Function ToDriveControl() As Entities.Motor
            Return New Entities.Motor With
            {
                .Hersteller = Hersteller,
                .Baureihe = Baureihe,
                .GrundTyp = GrundTyp,
                .SpezialTyp = SpezialTyp,
                .Max_Drehmoment = TMax,
                .Stillstandsdrehmoment = T0,
                .Max_Drehzahl = nMax,
                .Nenndrehmoment = TN,
                .Nenndrehzahl = nN,
                .Spannung = U,
                .Spannungstyp = Spannungstyp,
                .Leistung = P,
                .Massenträgheitsmoment = J,
                .Masse = Masse,
                .Motorwellenlänge = B,
                .NutzbareMotorwellenlänge = C,
                .Zentrierbundlänge = E,
                .Zentrierbundansatz = F,
                .Flanschtyp = Form,
                .Motorgehäuselänge = K,
                .DurchmesserVierkantmaß = L,
                .DMotorwelle = A_n,
                .DZentrierbund = D_n,
                .Benutzer = True
            }
        End Function

        ''' <summary>
        ''' The lookup key is built from only six values: manufacturer, series, base type, special
        ''' type, voltage and voltage type. Other fields, such as torque or dimensions, play no part
        ''' in the match. SingleOrDefault returns Nothing when no motor matches and throws
        ''' InvalidOperationException when the repository holds more than one motor with the same
        ''' key.
        ''' </summary>
        Private Function GetMotorOrDefault() As Entities.Motor
            Dim motoren = NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotoren()
            Dim motorKey = New MotorKey(Hersteller, Baureihe, GrundTyp, SpezialTyp, U, Spannungstyp)
            Return motoren.SingleOrDefault(Function(m) motorKey.Equals(MotorKey.FromMotor(m)))
        End Function

    End Class

End Namespace

Namespace V4_2.Regelstrecke.EigeneMotoren

    ''' <summary>
    ''' File container for customer motors; its generic argument names the V4_1 file type as its
    ''' predecessor.
    ''' </summary>
    Public Class EigeneMotoren
        Inherits UpgradableNorrovioFile(Of V4_1.Regelstrecke.EigeneMotoren.EigeneMotoren)



        Public Property Motoren As List(Of CustomerMotor)

        ''' <summary>
        ''' Starts with an empty list rather than Nothing, so a newly created file can take motors
        ''' at once.
        ''' </summary>
        Public Sub New()
            Me.New(New List(Of CustomerMotor))
        End Sub

        Public Sub New(motoren As List(Of CustomerMotor))
            Me.Motoren = motoren
        End Sub


        ''' <summary>
        ''' Extension reported for this file type, given without a leading dot.
        ''' </summary>
        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "emox"
            End Get
        End Property

    End Class
End Namespace
