' Holds a user-defined motor as a flat record of values, keyed by its identity fields, and
' converts it to and from the DriveControl Motor entity. FromDriveControl turns a repository
' entity into this record, and ToDriveControl builds a new entity from it. ImportMotor ties the
' parts together: GetMotorOrDefault searches the repository by key, and only when no match exists
' is ToDriveControl's result inserted through Repositories.Current.MotorRepository. The class
' inherits UpgradableEntity, typed over the V4_4 CustomerMotor class, and is otherwise a set of
' auto-properties with no shared state beyond the repository singleton.
Imports NORROVIO.Serialization.V4_4.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Entities

Namespace V5.Regelstrecke.EigeneMotoren
    ''' <summary>
    ''' Property names here are short letters or symbols, while the entity uses long German names,
    ''' so the two mapping methods below carry the only link between them; a property added here
    ''' must be added to both initializers or it is silently dropped in that direction.
    ''' </summary>
    Public Class CustomerMotor
        Inherits UpgradableEntity(Of V4_4.Regelstrecke.EigeneMotoren.CustomerMotor)

        ''' <summary>
        ''' Builds a record from an entity by copying each value into the matching short-named
        ''' property, for example Max_Drehmoment into TMax, Motorwellenlänge into B and Flanschtyp
        ''' into Form. Callers must expect Nothing as a result.
        ''' </summary>
        Public Shared Function FromDriveControl(ByVal motor As DriveControl.Entities.Motor) As CustomerMotor
            ' OrElse short-circuits, so Benutzer is never read on a Nothing motor. Entities whose
            ' Benutzer flag is False also return Nothing, so only user motors reach the copy
            ' below.
            If motor Is Nothing OrElse Not motor.Benutzer Then Return Nothing
            ' Benutzer itself has no property in this class; it is implied by the guard above and
            ' restored as True by ToDriveControl, so a round trip keeps it.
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
                .D_n = motor.DZentrierbund,
                .Motorauslegung = motor.Motorauslegung,
                .DLochkreis = motor.DLochkreis,
                .Nennstrom = motor.Nennstrom,
                .Drehmomentkonstante = motor.Drehmomentkonstante,
                .Max_Strom = motor.Max_Strom,
                .Zeitkonstante = motor.Zeitkonstante,
                .Stillstandsstrom = motor.Stillstandsstrom,
                .Haltemoment = motor.Haltemoment,
                .Cont_0n = motor.Cont_0n,
                .Cont_1n = motor.Cont_1n,
                .Cont_2n = motor.Cont_2n,
                .Cont_3n = motor.Cont_3n,
                .Cont_4n = motor.Cont_4n,
                .Cont_5n = motor.Cont_5n,
                .Cont_6n = motor.Cont_6n,
                .Cont_7n = motor.Cont_7n,
                .Cont_8n = motor.Cont_8n,
                .Cont_9n = motor.Cont_9n,
                .Cont_0T = motor.Cont_0T,
                .Cont_1T = motor.Cont_1T,
                .Cont_2T = motor.Cont_2T,
                .Cont_3T = motor.Cont_3T,
                .Cont_4T = motor.Cont_4T,
                .Cont_5T = motor.Cont_5T,
                .Cont_6T = motor.Cont_6T,
                .Cont_7T = motor.Cont_7T,
                .Cont_8T = motor.Cont_8T,
                .Cont_9T = motor.Cont_9T,
                .Max_0n = motor.Max_0n,
                .Max_1n = motor.Max_1n,
                .Max_2n = motor.Max_2n,
                .Max_3n = motor.Max_3n,
                .Max_4n = motor.Max_4n,
                .Max_5n = motor.Max_5n,
                .Max_6n = motor.Max_6n,
                .Max_7n = motor.Max_7n,
                .Max_8n = motor.Max_8n,
                .Max_9n = motor.Max_9n,
                .Max_0T = motor.Max_0T,
                .Max_1T = motor.Max_1T,
                .Max_2T = motor.Max_2T,
                .Max_3T = motor.Max_3T,
                .Max_4T = motor.Max_4T,
                .Max_5T = motor.Max_5T,
                .Max_6T = motor.Max_6T,
                .Max_7T = motor.Max_7T,
                .Max_8T = motor.Max_8T,
                .Max_9T = motor.Max_9T,
                .Max_0f = motor.Max_0f,
                .Max_1f = motor.Max_1f,
                .Max_2f = motor.Max_2f,
                .Max_3f = motor.Max_3f,
                .Max_4f = motor.Max_4f,
                .Max_5f = motor.Max_5f,
                .Max_6f = motor.Max_6f,
                .Max_7f = motor.Max_7f,
                .Max_8f = motor.Max_8f,
                .Max_9f = motor.Max_9f,
                .Max_Startfrequenz = motor.Max_Startfrequenz,
                .Frequenz_Ms = motor.Frequenz_Ms,
                .Max_Startmoment = motor.Max_Startmoment,
                .TemperaturLastfaktor_0 = motor.TemperaturLastfaktor_0,
                .TemperaturLastfaktor_1 = motor.TemperaturLastfaktor_1,
                .TemperaturLastfaktor_2 = motor.TemperaturLastfaktor_2,
                .TemperaturLastfaktor_3 = motor.TemperaturLastfaktor_3,
                .TemperaturLastfaktor_4 = motor.TemperaturLastfaktor_4,
                .Umgebungstemperatur_0 = motor.Umgebungstemperatur_0,
                .Umgebungstemperatur_1 = motor.Umgebungstemperatur_1,
                .Umgebungstemperatur_2 = motor.Umgebungstemperatur_2,
                .Umgebungstemperatur_3 = motor.Umgebungstemperatur_3,
                .Umgebungstemperatur_4 = motor.Umgebungstemperatur_4,
                .As_1 = motor.As_1,
                .As_10 = motor.As_10,
                .As_2 = motor.As_2,
                .As_3 = motor.As_3,
                .As_4 = motor.As_4,
                .As_5 = motor.As_5,
                .As_6 = motor.As_6,
                .As_7 = motor.As_7,
                .As_8 = motor.As_8,
                .As_9 = motor.As_9,
                .Aufstellhöhe_0 = motor.Aufstellhöhe_0,
                .Aufstellhöhe_1 = motor.Aufstellhöhe_1,
                .Aufstellhöhe_2 = motor.Aufstellhöhe_2,
                .Aufstellhöhe_3 = motor.Aufstellhöhe_3,
                .Aufstellhöhe_4 = motor.Aufstellhöhe_4,
                .AufstellhöheLastfaktor_0 = motor.AufstellhöheLastfaktor_0,
                .AufstellhöheLastfaktor_1 = motor.AufstellhöheLastfaktor_1,
                .AufstellhöheLastfaktor_2 = motor.AufstellhöheLastfaktor_2,
                .AufstellhöheLastfaktor_3 = motor.AufstellhöheLastfaktor_3,
                .AufstellhöheLastfaktor_4 = motor.AufstellhöheLastfaktor_4,
                .GewindeMotormontageB14 = motor.GewindeMotormontageB14,
                .GewindeMotormontageB5 = motor.GewindeMotormontageB5,
                .Motortyp = motor.Motortyp,
                .Bearbeiter = motor.Bearbeiter,
                .Änderungsdatum = motor.Änderungsdatum,
                .Erfassungsdatum = motor.Erfassungsdatum,
                .Datenqualität_NORROVIO = motor.Datenqualität_NORROVIO,
                .Datenqualität_Kennlinie_NORROVIO = motor.Datenqualität_Kennlinie_NORROVIO,
                .Max_Wicklungstemperaturdifferenz = motor.Max_Wicklungstemperaturdifferenz
            }
        End Function

        ''' <summary>
        ''' Returns True only when a new motor was inserted; when a motor with the same key already
        ''' exists it returns False and leaves that stored motor untouched, so the values in this
        ''' record are not merged or overwritten.
        ''' </summary>
        Public Function ImportMotor() As Boolean

            ' GetMotorOrDefault uses SingleOrDefault, so this call throws rather than returning
            ' when two or more stored motors share this record's key.
            Dim existingMotor As DriveControl.Entities.Motor = GetMotorOrDefault()
            ' The result is fixed before the insert runs, so it reflects only the absence of a
            ' match; any exception from InsertMotor propagates out instead of producing False.
            Dim succeed As Boolean = existingMotor Is Nothing
            If existingMotor Is Nothing Then
                ' The conversion runs only on the insert path, so a record that matches an
                ' existing motor is never turned into an entity.
                Dim motor As DriveControl.Entities.Motor = ToDriveControl()
                Repositories.Current.MotorRepository.InsertMotor(motor)
            End If
            Return succeed
        End Function


        ''' <summary>
        ''' Inverse of FromDriveControl: every value is copied back under its entity name, and
        ''' Benutzer is set to True regardless of where the record came from.
        ''' </summary>
        Public Function ToDriveControl() As DriveControl.Entities.Motor
            ' Setting Benutzer to True keeps the result acceptable to FromDriveControl, whose
            ' guard rejects entities with the flag False.
            Return New DriveControl.Entities.Motor With {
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
                .DZentrierbund = Me.D_n,
                .Benutzer = True,
                .Motorauslegung = Me.Motorauslegung,
                .DLochkreis = Me.DLochkreis,
                .Nennstrom = Me.Nennstrom,
                .Drehmomentkonstante = Me.Drehmomentkonstante,
                .Max_Strom = Me.Max_Strom,
                .Zeitkonstante = Me.Zeitkonstante,
                .Stillstandsstrom = Me.Stillstandsstrom,
                .Haltemoment = Me.Haltemoment,
                .Cont_0n = Me.Cont_0n,
                .Cont_1n = Me.Cont_1n,
                .Cont_2n = Me.Cont_2n,
                .Cont_3n = Me.Cont_3n,
                .Cont_4n = Me.Cont_4n,
                .Cont_5n = Me.Cont_5n,
                .Cont_6n = Me.Cont_6n,
                .Cont_7n = Me.Cont_7n,
                .Cont_8n = Me.Cont_8n,
                .Cont_9n = Me.Cont_9n,
                .Cont_0T = Me.Cont_0T,
                .Cont_1T = Me.Cont_1T,
                .Cont_2T = Me.Cont_2T,
                .Cont_3T = Me.Cont_3T,
                .Cont_4T = Me.Cont_4T,
                .Cont_5T = Me.Cont_5T,
                .Cont_6T = Me.Cont_6T,
                .Cont_7T = Me.Cont_7T,
                .Cont_8T = Me.Cont_8T,
                .Cont_9T = Me.Cont_9T,
                .Max_0n = Me.Max_0n,
                .Max_1n = Me.Max_1n,
                .Max_2n = Me.Max_2n,
                .Max_3n = Me.Max_3n,
                .Max_4n = Me.Max_4n,
                .Max_5n = Me.Max_5n,
                .Max_6n = Me.Max_6n,
                .Max_7n = Me.Max_7n,
                .Max_8n = Me.Max_8n,
                .Max_9n = Me.Max_9n,
                .Max_0T = Me.Max_0T,
                .Max_1T = Me.Max_1T,
                .Max_2T = Me.Max_2T,
                .Max_3T = Me.Max_3T,
                .Max_4T = Me.Max_4T,
                .Max_5T = Me.Max_5T,
                .Max_6T = Me.Max_6T,
                .Max_7T = Me.Max_7T,
                .Max_8T = Me.Max_8T,
                .Max_9T = Me.Max_9T,
                .Max_0f = Me.Max_0f,
                .Max_1f = Me.Max_1f,
                .Max_2f = Me.Max_2f,
                .Max_3f = Me.Max_3f,
                .Max_4f = Me.Max_4f,
                .Max_5f = Me.Max_5f,
                .Max_6f = Me.Max_6f,
                .Max_7f = Me.Max_7f,
                .Max_8f = Me.Max_8f,
                .Max_9f = Me.Max_9f,
                .Max_Startfrequenz = Me.Max_Startfrequenz,
                .Frequenz_Ms = Me.Frequenz_Ms,
                .Max_Startmoment = Me.Max_Startmoment,
                .TemperaturLastfaktor_0 = Me.TemperaturLastfaktor_0,
                .TemperaturLastfaktor_1 = Me.TemperaturLastfaktor_1,
                .TemperaturLastfaktor_2 = Me.TemperaturLastfaktor_2,
                .TemperaturLastfaktor_3 = Me.TemperaturLastfaktor_3,
                .TemperaturLastfaktor_4 = Me.TemperaturLastfaktor_4,
                .Umgebungstemperatur_0 = Me.Umgebungstemperatur_0,
                .Umgebungstemperatur_1 = Me.Umgebungstemperatur_1,
                .Umgebungstemperatur_2 = Me.Umgebungstemperatur_2,
                .Umgebungstemperatur_3 = Me.Umgebungstemperatur_3,
                .Umgebungstemperatur_4 = Me.Umgebungstemperatur_4,
                .As_1 = Me.As_1,
                .As_10 = Me.As_10,
                .As_2 = Me.As_2,
                .As_3 = Me.As_3,
                .As_4 = Me.As_4,
                .As_5 = Me.As_5,
                .As_6 = Me.As_6,
                .As_7 = Me.As_7,
                .As_8 = Me.As_8,
                .As_9 = Me.As_9,
                .Aufstellhöhe_0 = Me.Aufstellhöhe_0,
                .Aufstellhöhe_1 = Me.Aufstellhöhe_1,
                .Aufstellhöhe_2 = Me.Aufstellhöhe_2,
                .Aufstellhöhe_3 = Me.Aufstellhöhe_3,
                .Aufstellhöhe_4 = Me.Aufstellhöhe_4,
                .AufstellhöheLastfaktor_0 = Me.AufstellhöheLastfaktor_0,
                .AufstellhöheLastfaktor_1 = Me.AufstellhöheLastfaktor_1,
                .AufstellhöheLastfaktor_2 = Me.AufstellhöheLastfaktor_2,
                .AufstellhöheLastfaktor_3 = Me.AufstellhöheLastfaktor_3,
                .AufstellhöheLastfaktor_4 = Me.AufstellhöheLastfaktor_4,
                .GewindeMotormontageB14 = Me.GewindeMotormontageB14,
                .GewindeMotormontageB5 = Me.GewindeMotormontageB5,
                .Motortyp = Me.Motortyp,
                .Erfassungsdatum = Me.Erfassungsdatum,
                .Bearbeiter = Me.Bearbeiter,
                .Änderungsdatum = Me.Änderungsdatum,
                .Datenqualität_NORROVIO = Me.Datenqualität_NORROVIO,
                .Datenqualität_Kennlinie_NORROVIO = Me.Datenqualität_Kennlinie_NORROVIO,
                .Max_Wicklungstemperaturdifferenz = Me.Max_Wicklungstemperaturdifferenz
            }
        End Function

        ''' <summary>
        ''' Loads the full motor collection and scans it linearly, building a MotorKey for each
        ''' entity with MotorKey.FromMotor and comparing it with a key built from this record.
        ''' </summary>
        Private Function GetMotorOrDefault() As DriveControl.Entities.Motor
            Dim motoren As ObjectModel.ReadOnlyCollection(Of DriveControl.Entities.Motor) = Repositories.Current.MotorRepository.GetMotoren
            ' Only these six values enter the key; all other properties, such as TMax or the
            ' characteristic curve points, play no part in the match, so two motors differing only
            ' there are treated as the same motor by ImportMotor.
            Dim key As New MotorKey(Me.Hersteller, Me.Baureihe, Me.GrundTyp, Me.SpezialTyp, Me.U, Me.Spannungstyp)
            ' SingleOrDefault yields Nothing for zero matches and throws InvalidOperationException
            ' for two or more, so the repository is expected to hold at most one motor per key.
            Return motoren.SingleOrDefault(Function(m) key.Equals(MotorKey.FromMotor(m)))
        End Function

        ''' <summary>
        ''' Hersteller, Baureihe, GrundTyp and SpezialTyp, together with U and Spannungstyp, are the
        ''' values GetMotorOrDefault puts into the MotorKey.
        ''' </summary>
        Public Property Hersteller As String
        Public Property Baureihe As String
        Public Property GrundTyp As String
        Public Property SpezialTyp As String
        ''' <summary>
        ''' TMax, T0, nMax, TN and nN map to Max_Drehmoment, Stillstandsdrehmoment, Max_Drehzahl,
        ''' Nenndrehmoment and Nenndrehzahl in both conversions.
        ''' </summary>
        Public Property TMax As Double
        Public Property T0 As Double
        Public Property nMax As Double
        Public Property TN As Double
        Public Property nN As Double
        ''' <summary>
        ''' U maps to Spannung and is part of the lookup key, so a record whose U differs from a
        ''' stored motor's Spannung goes through a separate key comparison rather than matching on
        ''' the name fields alone.
        ''' </summary>
        Public Property U As Double
        Public Property Spannungstyp As String
        ''' <summary>
        ''' P maps to Leistung and J to Massenträgheitsmoment.
        ''' </summary>
        Public Property P As Double
        Public Property J As Double
        Public Property Masse As Double
        ''' <summary>
        ''' The single letters B, C, E, F, K and L map to Motorwellenlänge,
        ''' NutzbareMotorwellenlänge, Zentrierbundlänge, Zentrierbundansatz, Motorgehäuselänge and
        ''' DurchmesserVierkantmaß respectively.
        ''' </summary>
        Public Property B As Double
        Public Property C As Double
        Public Property E As Double
        Public Property F As Double
        ''' <summary>
        ''' Form carries the entity's Flanschtyp string unchanged.
        ''' </summary>
        Public Property Form As String
        Public Property K As Double
        Public Property L As Double
        ''' <summary>
        ''' A_n maps to DMotorwelle and D_n to DZentrierbund.
        ''' </summary>
        Public Property A_n As Double
        Public Property D_n As Double
        ''' <summary>
        ''' Motorauslegung, like Motortyp further down, is an Int16 copied as-is in both directions;
        ''' no range check is made here.
        ''' </summary>
        Public Property Motorauslegung As Int16
        Public Property DLochkreis As Double
        Public Property Nennstrom As Double
        Public Property Drehmomentkonstante As Double
        Public Property Max_Strom As Double
        Public Property Zeitkonstante As Double
        Public Property Stillstandsstrom As Double
        Public Property Haltemoment As Double
        ''' <summary>
        ''' Cont_0 to Cont_9 are ten indexed pairs of n and T values, copied index for index with
        ''' the same names on both sides; nothing here checks their order or that unused slots are
        ''' zero.
        ''' </summary>
        Public Property Cont_0n As Double
        Public Property Cont_0T As Double
        Public Property Cont_1n As Double
        Public Property Cont_1T As Double
        Public Property Cont_2n As Double
        Public Property Cont_2T As Double
        Public Property Cont_3n As Double
        Public Property Cont_3T As Double
        Public Property Cont_4n As Double
        Public Property Cont_4T As Double
        Public Property Cont_5n As Double
        Public Property Cont_5T As Double
        Public Property Cont_6n As Double
        Public Property Cont_6T As Double
        Public Property Cont_7n As Double
        Public Property Cont_7T As Double
        Public Property Cont_8n As Double
        Public Property Cont_8T As Double
        Public Property Cont_9n As Double
        Public Property Cont_9T As Double
        ''' <summary>
        ''' Max_0 to Max_9 are ten indexed triplets of n, T and f values, copied index for index
        ''' like the Cont pairs; declaration order does not matter because the initializers map by
        ''' name.
        ''' </summary>
        Public Property Max_0n As Double
        Public Property Max_0T As Double
        Public Property Max_0f As Double
        Public Property Max_1n As Double
        Public Property Max_1T As Double
        Public Property Max_1f As Double
        Public Property Max_2n As Double
        Public Property Max_2T As Double
        Public Property Max_2f As Double
        Public Property Max_3n As Double
        Public Property Max_3T As Double
        Public Property Max_3f As Double
        Public Property Max_4n As Double
        Public Property Max_4T As Double
        Public Property Max_4f As Double
        Public Property Max_5n As Double
        Public Property Max_5T As Double
        Public Property Max_5f As Double
        Public Property Max_6n As Double
        Public Property Max_6T As Double
        Public Property Max_6f As Double
        Public Property Max_7n As Double
        Public Property Max_7T As Double
        Public Property Max_7f As Double
        Public Property Max_8n As Double
        Public Property Max_8T As Double
        Public Property Max_8f As Double
        Public Property Max_9n As Double
        Public Property Max_9T As Double
        Public Property Max_9f As Double
        ''' <summary>
        ''' Max_Startfrequenz, Frequenz_Ms and Max_Startmoment keep the same names on both sides.
        ''' </summary>
        Public Property Max_Startfrequenz As Double
        Public Property Frequenz_Ms As Double
        Public Property Max_Startmoment As Double
        ''' <summary>
        ''' Five temperature points, indices 0 to 4, pair each TemperaturLastfaktor with the
        ''' Umgebungstemperatur of the same index.
        ''' </summary>
        Public Property TemperaturLastfaktor_0 As Double
        Public Property TemperaturLastfaktor_1 As Double
        Public Property TemperaturLastfaktor_2 As Double
        Public Property TemperaturLastfaktor_3 As Double
        Public Property TemperaturLastfaktor_4 As Double
        Public Property Umgebungstemperatur_0 As Double
        Public Property Umgebungstemperatur_1 As Double
        Public Property Umgebungstemperatur_2 As Double
        Public Property Umgebungstemperatur_3 As Double
        Public Property Umgebungstemperatur_4 As Double
        ''' <summary>
        ''' As_1 to As_10 hold ten values numbered from 1, not 0, and As_10 is declared right after
        ''' As_1; both initializers also list it in that position, which is harmless because
        ''' assignment is by name.
        ''' </summary>
        Public Property As_1 As Double
        Public Property As_10 As Double
        Public Property As_2 As Double
        Public Property As_3 As Double
        Public Property As_4 As Double
        Public Property As_5 As Double
        Public Property As_6 As Double
        Public Property As_7 As Double
        Public Property As_8 As Double
        Public Property As_9 As Double
        ''' <summary>
        ''' Five altitude points, indices 0 to 4, pair each Aufstellhöhe with the
        ''' AufstellhöheLastfaktor of the same index.
        ''' </summary>
        Public Property Aufstellhöhe_0 As Double
        Public Property Aufstellhöhe_1 As Double
        Public Property Aufstellhöhe_2 As Double
        Public Property Aufstellhöhe_3 As Double
        Public Property Aufstellhöhe_4 As Double
        Public Property AufstellhöheLastfaktor_0 As Double
        Public Property AufstellhöheLastfaktor_1 As Double
        Public Property AufstellhöheLastfaktor_2 As Double
        Public Property AufstellhöheLastfaktor_3 As Double
        Public Property AufstellhöheLastfaktor_4 As Double
        ''' <summary>
        ''' The B14 and B5 thread strings are copied unchanged; Nothing stays Nothing.
        ''' </summary>
        Public Property GewindeMotormontageB14 As String
        Public Property GewindeMotormontageB5 As String
        Public Property Motortyp As Int16
        ''' <summary>
        ''' Erfassungsdatum and Änderungsdatum are copied in both directions without being
        ''' restamped, so an imported motor keeps the dates of its source record; an unset DateTime
        ''' stays DateTime.MinValue.
        ''' </summary>
        Public Property Erfassungsdatum As DateTime
        ''' <summary>
        ''' Bearbeiter is copied as-is and is not replaced by the importing user.
        ''' </summary>
        Public Property Bearbeiter As String
        Public Property Änderungsdatum As DateTime
        ''' <summary>
        ''' Both data-quality flags default to False when not set and pass through unchanged in both
        ''' conversions.
        ''' </summary>
        Public Property Datenqualität_NORROVIO As Boolean
        Public Property Datenqualität_Kennlinie_NORROVIO As Boolean
        ''' <summary>
        ''' Max_Wicklungstemperaturdifferenz is the last value in both initializers and keeps the
        ''' same name on both sides.
        ''' </summary>
        Public Property Max_Wicklungstemperaturdifferenz As Double
    End Class
End Namespace
