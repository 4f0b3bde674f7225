' Carries a user-defined motor as plain properties for the V4 file format and converts it to and
' from the DriveControl Motor entity, which also serves as the bridge to the V4_1 format.
' ToDriveControl looks the motor up in the shared motor repository by its four identifying strings
' and inserts a new entity only when none matches, so any conversion can change the repository.
' ToV4_1 passes the result of ToDriveControl into the V4_1 FromDriveControl. EigeneMotoren wraps a
' list of these motors as a file with its own extension.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Repositories

Namespace V4.Regelstrecke.EigeneMotoren
    Public Class CustomerMotor
        Public Property Hersteller As String
        Public Property Baureihe As String
        Public Property GrundTyp As String
        Public Property SpezialTyp As String
        ''' <summary>
        ''' The numeric and form properties from TMax to D_n map one-to-one onto Motor entity fields
        ''' in both directions, for example TMax to Max_Drehmoment, B to Motorwellenlänge and A_n to
        ''' DMotorwelle.
        ''' </summary>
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
        ''' The result is built from the repository entity, so a motor already stored under the same
        ''' four strings yields its stored values, not the values held in this object.
        ''' </summary>
        Public Function ToV4_1() As V4_1.Regelstrecke.EigeneMotoren.CustomerMotor
            Return V4_1.Regelstrecke.EigeneMotoren.CustomerMotor.FromDriveControl(ToDriveControl())
        End Function

        Public Function ToDriveControl() As DriveControl.Entities.Motor
            ' Hersteller, Baureihe, GrundTyp and SpezialTyp together act as the key;
            ' SingleOrDefault returns Nothing when nothing matches and throws if two stored motors
            ' share the key.
            Dim dcMotor = DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotoren().SingleOrDefault(Function(m) m.Hersteller = Hersteller AndAlso m.Baureihe = Baureihe AndAlso m.GrundTyp = GrundTyp AndAlso m.SpezialTyp = SpezialTyp)

            If dcMotor Is Nothing Then ' if motor is already in the database, do not create a new motor
                ' Benutzer = True marks the entity as a user motor, which is what lets
                ' FromDriveControl convert it back instead of returning Nothing.
                Dim motor As New DriveControl.Entities.Motor With {
                    .Abgekündigt = True,
                    .Benutzer = True,
                    .Verfügbar = True,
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
                    .DZentrierbund = D_n
                }

                ' Inserting before returning means a second call with the same key finds this
                ' entity and does not add a duplicate.
                DriveControl.Repositories.Repositories.Current.MotorRepository.InsertMotor(motor)
                Return motor
            End If

            Return dcMotor
        End Function
        ''' <summary>
        ''' Returns Nothing for a missing motor or one whose Benutzer flag is False, so only user
        ''' motors become CustomerMotor objects.
        ''' </summary>
        Public Shared Function FromDriveControl(motor As DriveControl.Entities.Motor) As CustomerMotor
            If motor Is Nothing OrElse motor.Benutzer = False Then
                Return Nothing
            End If

            Return New CustomerMotor() With {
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
        End Function

    End Class

    Public Class EigeneMotoren
        Inherits NorrovioFile

        ''' <summary>
        ''' Starts with an empty list rather than Nothing, so Motoren can be appended to at once.
        ''' </summary>
        Public Sub New()
            Me.New(New List(Of CustomerMotor))
        End Sub

        Public Sub New(motoren As List(Of CustomerMotor))
            Me.Motoren = motoren
        End Sub

        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return "emox"
            End Get
        End Property

        Public Property Motoren As List(Of CustomerMotor)
    End Class

End Namespace
