' User-defined motors are stored here in a serializable form and mapped to and from the
' DriveControl Motor entity. The EigeneMotoren file holds a list of them and upgrades from the V4
' format through UpgradableNorrovioFile. FromDriveControl exports only motors flagged as user
' motors. ToDriveControl looks up a repository motor by manufacturer, series, base type and
' special type, and either reuses it or inserts a new user motor.
Namespace V4_1.Regelstrecke.EigeneMotoren
Public Class CustomerMotor
    Inherits EntityBase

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
    ''' The short property names map to the entity's long field names, for example TMax from
    ''' Max_Drehmoment, B from Motorwellenlänge and Form from Flanschtyp.
    ''' </summary>
    Public Shared Function FromDriveControl(motor As DriveControl.Entities.Motor) As CustomerMotor
        ' Catalogue motors with Benutzer False yield Nothing, just like a Nothing argument, so
        ' callers building a list must drop Nothing results.
        If motor Is Nothing OrElse motor.Benutzer = False Then Return Nothing
        Return New CustomerMotor With {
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

    Public Function ToDriveControl() As DriveControl.Entities.Motor

        ' Only the four identifying strings are compared. SingleOrDefault throws
        ' InvalidOperationException if more than one repository motor matches. When a match
        ' exists, it is returned unchanged and the technical values from this file are not
        ' applied.
        Dim existierenderMotor As DriveControl.Entities.Motor = DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotoren().SingleOrDefault(Function(m) m.Hersteller = Me.Hersteller AndAlso m.Baureihe = Me.Baureihe AndAlso m.GrundTyp = Me.GrundTyp AndAlso m.SpezialTyp = Me.SpezialTyp)

        If existierenderMotor Is Nothing Then
            ' The new motor is flagged Benutzer True, so a later FromDriveControl call exports it
            ' again.
            Dim Motor = New DriveControl.Entities.Motor With {
                .Abgekündigt = True,
                .Benutzer = True,
                .Verfügbar = True,
                .Hersteller = Me.Hersteller,
                .Baureihe = Me.Baureihe,
                .GrundTyp = Me.GrundTyp,
                .SpezialTyp = Me.SpezialTyp,
                .Max_Drehmoment = Me.TMax,
                .Stillstandsdrehmoment = Me.T0,
                .Max_Drehzahl = Me.nMax,
                .Nenndrehmoment = Me.TN,
                .Nenndrehzahl = Me.nN,
                .Spannung = Me.U,
                .Spannungstyp = Me.Spannungstyp,
                .Leistung = Me.P,
                .Massenträgheitsmoment = Me.J,
                .Masse = Me.Masse,
                .Motorwellenlänge = Me.B,
                .NutzbareMotorwellenlänge = Me.C,
                .Zentrierbundlänge = Me.E,
                .Zentrierbundansatz = Me.F,
                .Flanschtyp = Me.Form,
                .Motorgehäuselänge = Me.K,
                .DurchmesserVierkantmaß = Me.L,
                .DMotorwelle = Me.A_n,
                .DZentrierbund = Me.D_n
                }
            ' Once inserted, the motor is found by the lookup on the next call with the same key,
            ' so it is not inserted a second time.
            DriveControl.Repositories.Repositories.Current.MotorRepository.InsertMotor(Motor)
            Return Motor
        Else
            Return existierenderMotor
        End If
    End Function

End Class

Public Class EigeneMotoren
    Inherits UpgradableNorrovioFile(Of V4.Regelstrecke.EigeneMotoren.EigeneMotoren)

    Public Sub New()
        ' A new file starts with an empty motor list rather than Nothing.
        Me.New(New List(Of CustomerMotor))
    End Sub

    Public Sub New(motoren As List(Of CustomerMotor))
        Me.Motoren = motoren
    End Sub

    Public Overrides ReadOnly Property FileExtension As String
        Get
            ' This extension distinguishes own-motor files from the other file types.
            Return "emox"
        End Get
    End Property

    Public Property Motoren As List(Of CustomerMotor)

End Class
End Namespace
