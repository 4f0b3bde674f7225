' Carries a motor between the DriveControl Motor entity and the version 4.3 export format, with
' one property per motor value. FromDriveControl copies a user-defined Motor into this shape for
' export. ToDriveControl does the reverse: it maps short names such as TMax or A_n back to the
' entity names and marks the result as user-defined. ImportMotor uses GetMotorOrDefault to look
' for a repository motor with the same MotorKey, and it inserts the converted Motor only when none
' matches. The property list and both mapping methods must change together, because a property
' left out of one mapping falls back to its default value in that direction.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories

Namespace V4_3.Regelstrecke.EigeneMotoren

    '''<summary>
    ''' Exportformat für Motoren in Version 4.3
    ''' </summary>
    Public Class CustomerMotor
        Inherits UpgradableEntity(Of NORROVIO.Serialization.V4_2.Regelstrecke.EigeneMotoren.CustomerMotor)

        ''' <summary>
        ''' Hersteller, Baureihe, GrundTyp and SpezialTyp, together with U and Spannungstyp, make up
        ''' the MotorKey in GetMotorOrDefault, so changing any of them on import changes which
        ''' stored motor counts as a duplicate.
        ''' </summary>
        Public Property Hersteller As String
        Public Property Baureihe As String
        Public Property GrundTyp As String
        Public Property SpezialTyp As String
        ''' <summary>
        ''' TMax maps to Motor.Max_Drehmoment and T0 to Motor.Stillstandsdrehmoment in both
        ''' directions.
        ''' </summary>
        Public Property TMax As Double
        Public Property T0 As Double

        ''' <summary>
        ''' nMax, TN and nN map to Max_Drehzahl, Nenndrehmoment and Nenndrehzahl on the entity.
        ''' </summary>
        Public Property nMax As Double
        Public Property TN As Double
        Public Property nN As Double
        ''' <summary>
        ''' U maps to Motor.Spannung and is a Double inside the lookup key, so a value that differs
        ''' only slightly is not matched to an existing motor unless MotorKey's own equality allows
        ''' for it.
        ''' </summary>
        Public Property U As Double
        Public Property Spannungstyp As String
        Public Property P As Double
        ''' <summary>
        ''' P maps to Leistung and J to Massenträgheitsmoment.
        ''' </summary>
        Public Property J As Double
        Public Property Masse As Double
        ''' <summary>
        ''' The single letters B, C, E and F map to Motorwellenlänge, NutzbareMotorwellenlänge,
        ''' Zentrierbundlänge and Zentrierbundansatz.
        ''' </summary>
        Public Property B As Double
        Public Property C As Double
        Public Property E As Double
        Public Property F As Double
        ''' <summary>
        ''' Form is stored on the entity as Flanschtyp.
        ''' </summary>
        Public Property Form As String
        ''' <summary>
        ''' K maps to Motorgehäuselänge and L to DurchmesserVierkantmaß.
        ''' </summary>
        Public Property K As Double
        Public Property L As Double
        ''' <summary>
        ''' A_n maps to DMotorwelle and D_n to DZentrierbund.
        ''' </summary>
        Public Property A_n As Double
        Public Property D_n As Double
        ''' <summary>
        ''' Short, matching the entity's Motorauslegung, so the value is copied without conversion.
        ''' </summary>
        Public Property Motorauslegung As Short
        Public Property DLochkreis As Double
        Public Property Nennstrom As Double
        Public Property Drehmomentkonstante As Double
        Public Property Max_Strom As Double
        Public Property Zeitkonstante As Double
        Public Property Stillstandsstrom As Double
        Public Property Haltemoment As Double
        ''' <summary>
        ''' Ten pairs, Cont_0 to Cont_9, each with an n and a T value, copied index by index to the
        ''' same-named entity properties.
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
        ''' Ten triples, Max_0 to Max_9, each with n, T and f values, also copied by matching name
        ''' and index.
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
        Public Property Max_Startfrequenz As Double
        Public Property Frequenz_Ms As Double
        Public Property Max_Startmoment As Double
        ''' <summary>
        ''' Five TemperaturLastfaktor values and five Umgebungstemperatur values, indexed 0 to 4,
        ''' each copied to the same index on the entity.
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
        ''' As_1 to As_10 are declared in the order 1, 10, 2 … 9. Both mappings assign by name, so
        ''' the declaration order has no effect on the values.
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
        ''' Five Aufstellhöhe values and five AufstellhöheLastfaktor values, indexed 0 to 4, mapped
        ''' one to one.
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
        Public Property GewindeMotormontageB14 As String
        Public Property GewindeMotormontageB5 As String
        ''' <summary>
        ''' Short like Motorauslegung, copied unchanged in both directions.
        ''' </summary>
        Public Property Motortyp As Short
        ''' <summary>
        ''' Erfassungsdatum, Bearbeiter and Änderungsdatum are copied as exported. An imported motor
        ''' keeps the source's dates and editor and does not take the time of import.
        ''' </summary>
        Public Property Erfassungsdatum As DateTime
        Public Property Bearbeiter As String
        Public Property Änderungsdatum As DateTime
        Public Property Datenqualität_NORROVIO As Boolean
        Public Property Datenqualität_Kennlinie_NORROVIO As Boolean
        ''' <summary>
        ''' Last mapped property. Any property added after it has to be added to FromDriveControl
        ''' and ToDriveControl as well.
        ''' </summary>
        Public Property Max_Wicklungstemperaturdifferenz As Double

        ''' <summary>
        ''' Builds the export shape from an entity. It returns Nothing both for a missing motor and
        ''' for a motor whose Benutzer flag is False, so only user-defined motors are exported and
        ''' callers must expect Nothing.
        ''' </summary>
        Public Shared Function FromDriveControl(motor As Motor) As CustomerMotor
            ' OrElse short-circuits, so Benutzer is only read when motor is not Nothing.
            If motor Is Nothing OrElse motor.Benutzer = False Then Return Nothing
            ' Benutzer has no counterpart here. The export format does not store it, and
            ' ToDriveControl sets it back to True. For example,
            ' FromDriveControl(m).ToDriveControl() returns the mapped values of m with Benutzer
            ' True, which m already had to pass the check above.
            Dim customerMotor As CustomerMotor = New CustomerMotor() With {
                    .Hersteller = motor.Hersteller, .Baureihe = motor.Baureihe, .GrundTyp = motor.GrundTyp, .SpezialTyp = motor.SpezialTyp,
                    .TMax = motor.Max_Drehmoment, .T0 = motor.Stillstandsdrehmoment, .nMax = motor.Max_Drehzahl, .TN = motor.Nenndrehmoment,
                    .nN = motor.Nenndrehzahl, .U = motor.Spannung, .Spannungstyp = motor.Spannungstyp, .P = motor.Leistung,
                    .J = motor.Massenträgheitsmoment, .Masse = motor.Masse, .B = motor.Motorwellenlänge, .C = motor.NutzbareMotorwellenlänge,
                    .E = motor.Zentrierbundlänge, .F = motor.Zentrierbundansatz, .Form = motor.Flanschtyp, .K = motor.Motorgehäuselänge,
                    .L = motor.DurchmesserVierkantmaß, .A_n = motor.DMotorwelle, .D_n = motor.DZentrierbund, .Motorauslegung = motor.Motorauslegung,
                    .DLochkreis = motor.DLochkreis, .Nennstrom = motor.Nennstrom, .Drehmomentkonstante = motor.Drehmomentkonstante,
                    .Max_Strom = motor.Max_Strom, .Zeitkonstante = motor.Zeitkonstante, .Stillstandsstrom = motor.Stillstandsstrom,
                    .Haltemoment = motor.Haltemoment, .Cont_0n = motor.Cont_0n, .Cont_1n = motor.Cont_1n, .Cont_2n = motor.Cont_2n, .Cont_3n = motor.Cont_3n,
                    .Cont_4n = motor.Cont_4n, .Cont_5n = motor.Cont_5n, .Cont_6n = motor.Cont_6n, .Cont_7n = motor.Cont_7n, .Cont_8n = motor.Cont_8n,
                    .Cont_9n = motor.Cont_9n, .Cont_0T = motor.Cont_0T, .Cont_1T = motor.Cont_1T, .Cont_2T = motor.Cont_2T, .Cont_3T = motor.Cont_3T,
                    .Cont_4T = motor.Cont_4T, .Cont_5T = motor.Cont_5T, .Cont_6T = motor.Cont_6T, .Cont_7T = motor.Cont_7T, .Cont_8T = motor.Cont_8T,
                    .Cont_9T = motor.Cont_9T, .Max_0n = motor.Max_0n, .Max_1n = motor.Max_1n, .Max_2n = motor.Max_2n, .Max_3n = motor.Max_3n,
                    .Max_4n = motor.Max_4n, .Max_5n = motor.Max_5n, .Max_6n = motor.Max_6n, .Max_7n = motor.Max_7n, .Max_8n = motor.Max_8n,
                    .Max_9n = motor.Max_9n, .Max_0T = motor.Max_0T, .Max_1T = motor.Max_1T, .Max_2T = motor.Max_2T, .Max_3T = motor.Max_3T,
                    .Max_4T = motor.Max_4T, .Max_5T = motor.Max_5T, .Max_6T = motor.Max_6T, .Max_7T = motor.Max_7T, .Max_8T = motor.Max_8T,
                    .Max_9T = motor.Max_9T, .Max_0f = motor.Max_0f, .Max_1f = motor.Max_1f, .Max_2f = motor.Max_2f, .Max_3f = motor.Max_3f,
                    .Max_4f = motor.Max_4f, .Max_5f = motor.Max_5f, .Max_6f = motor.Max_6f, .Max_7f = motor.Max_7f, .Max_8f = motor.Max_8f,
                    .Max_9f = motor.Max_9f, .Max_Startfrequenz = motor.Max_Startfrequenz, .Frequenz_Ms = motor.Frequenz_Ms,
                    .Max_Startmoment = motor.Max_Startmoment, .TemperaturLastfaktor_0 = motor.TemperaturLastfaktor_0,
                    .TemperaturLastfaktor_1 = motor.TemperaturLastfaktor_1, .TemperaturLastfaktor_2 = motor.TemperaturLastfaktor_2,
                    .TemperaturLastfaktor_3 = motor.TemperaturLastfaktor_3, .TemperaturLastfaktor_4 = motor.TemperaturLastfaktor_4,
                    .Umgebungstemperatur_0 = motor.Umgebungstemperatur_0, .Umgebungstemperatur_1 = motor.Umgebungstemperatur_1,
                    .Umgebungstemperatur_2 = motor.Umgebungstemperatur_2, .Umgebungstemperatur_3 = motor.Umgebungstemperatur_3,
                    .Umgebungstemperatur_4 = motor.Umgebungstemperatur_4, .As_1 = motor.As_1, .As_10 = motor.As_10, .As_2 = motor.As_2,
                    .As_3 = motor.As_3, .As_4 = motor.As_4, .As_5 = motor.As_5, .As_6 = motor.As_6, .As_7 = motor.As_7,
                    .As_8 = motor.As_8, .As_9 = motor.As_9, .Aufstellhöhe_0 = motor.Aufstellhöhe_0, .Aufstellhöhe_1 = motor.Aufstellhöhe_1,
                    .Aufstellhöhe_2 = motor.Aufstellhöhe_2, .Aufstellhöhe_3 = motor.Aufstellhöhe_3, .Aufstellhöhe_4 = motor.Aufstellhöhe_4,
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
            ' The new object is independent of the entity. Later changes to one do not affect the
            ' other through this object.
            Return customerMotor
        End Function

        ''' <summary>
        ''' Imports this motor unless an equivalent one already exists. It returns True when a new
        ''' motor was inserted and False when a matching motor was found, in which case the stored
        ''' motor is not updated with the incoming values.
        ''' </summary>
        Public Function ImportMotor() As Boolean
            ' This lookup can throw if the repository holds more than one motor with the same key
            ' (see GetMotorOrDefault). The exception then propagates out of ImportMotor before
            ' anything is inserted.
            Dim existingMotor = GetMotorOrDefault()
            Dim doesNotExist = existingMotor Is Nothing
            ' The existing motor, when found, is left untouched.
            Dim motor = existingMotor
            If existingMotor Is Nothing Then
                ' Converting only when needed avoids building an entity that would be thrown away.
                ' The new motor comes out with Benutzer True.
                motor = ToDriveControl()
                ' Goes through the shared Repositories.Current instance, the same one
                ' GetMotorOrDefault reads. A second import of the same data therefore finds this
                ' motor and returns False.
                Repositories.Current.MotorRepository.InsertMotor(motor)
            End If
            ' The flag is captured before the insert, so the return value reports the state found
            ' at lookup time.
            Return doesNotExist
        End Function

        ''' <summary>
        ''' Builds a new Motor entity from this object, mapping each short export name to its entity
        ''' name as the inverse of FromDriveControl. Benutzer is always True. The method does not
        ''' touch the repository; ImportMotor decides whether the result is stored.
        ''' </summary>
        Public Function ToDriveControl() As Motor
            Return New Motor() With {
                .Hersteller = Hersteller, .Baureihe = Baureihe, .GrundTyp = GrundTyp,
                .SpezialTyp = SpezialTyp, .Max_Drehmoment = TMax, .Stillstandsdrehmoment = T0, .Max_Drehzahl = nMax,
                .Nenndrehmoment = TN, .Nenndrehzahl = nN, .Spannung = U,
                .Spannungstyp = Spannungstyp, .Leistung = P,
                .Massenträgheitsmoment = J, .Masse = Masse, .Motorwellenlänge = B,
                .NutzbareMotorwellenlänge = C, .Zentrierbundlänge = E,
                .Zentrierbundansatz = F, .Flanschtyp = Form, .Motorgehäuselänge = K, .DurchmesserVierkantmaß = L,
                .DMotorwelle = A_n, .DZentrierbund = D_n, .Benutzer = True,
                .Motorauslegung = Motorauslegung, .DLochkreis = DLochkreis, .Nennstrom = Nennstrom,
                .Drehmomentkonstante = Drehmomentkonstante,
                .Max_Strom = Max_Strom, .Zeitkonstante = Zeitkonstante, .Stillstandsstrom = Stillstandsstrom,
                .Haltemoment = Haltemoment, .Cont_0n = Cont_0n, .Cont_1n = Cont_1n,
                .Cont_2n = Cont_2n, .Cont_3n = Cont_3n, .Cont_4n = Cont_4n, .Cont_5n = Cont_5n,
                .Cont_6n = Cont_6n, .Cont_7n = Cont_7n, .Cont_8n = Cont_8n,
                .Cont_9n = Cont_9n, .Cont_0T = Cont_0T, .Cont_1T = Cont_1T, .Cont_2T = Cont_2T,
                .Cont_3T = Cont_3T, .Cont_4T = Cont_4T, .Cont_5T = Cont_5T, .Cont_6T = Cont_6T,
                .Cont_7T = Cont_7T, .Cont_8T = Cont_8T, .Cont_9T = Cont_9T, .Max_0n = Max_0n,
                .Max_1n = Max_1n, .Max_2n = Max_2n, .Max_3n = Max_3n, .Max_4n = Max_4n,
                .Max_5n = Max_5n, .Max_6n = Max_6n, .Max_7n = Max_7n, .Max_8n = Max_8n,
                .Max_9n = Max_9n, .Max_0T = Max_0T, .Max_1T = Max_1T, .Max_2T = Max_2T,
                .Max_3T = Max_3T, .Max_4T = Max_4T, .Max_5T = Max_5T, .Max_6T = Max_6T,
                .Max_7T = Max_7T, .Max_8T = Max_8T, .Max_9T = Max_9T, .Max_0f = Max_0f,
                .Max_1f = Max_1f, .Max_2f = Max_2f, .Max_3f = Max_3f, .Max_4f = Max_4f,
                .Max_5f = Max_5f, .Max_6f = Max_6f, .Max_7f = Max_7f, .Max_8f = Max_8f,
                .Max_9f = Max_9f, .Max_Startfrequenz = Max_Startfrequenz,
                .Frequenz_Ms = Frequenz_Ms, .Max_Startmoment = Max_Startmoment,
                .TemperaturLastfaktor_0 = TemperaturLastfaktor_0,
                .TemperaturLastfaktor_1 = TemperaturLastfaktor_1,
                .TemperaturLastfaktor_2 = TemperaturLastfaktor_2,
                .TemperaturLastfaktor_3 = TemperaturLastfaktor_3,
                .TemperaturLastfaktor_4 = TemperaturLastfaktor_4,
                .Umgebungstemperatur_0 = Umgebungstemperatur_0,
                .Umgebungstemperatur_1 = Umgebungstemperatur_1,
                .Umgebungstemperatur_2 = Umgebungstemperatur_2,
                .Umgebungstemperatur_3 = Umgebungstemperatur_3,
                .Umgebungstemperatur_4 = Umgebungstemperatur_4, .As_1 = As_1, .As_10 = As_10,
                .As_2 = As_2, .As_3 = As_3, .As_4 = As_4, .As_5 = As_5, .As_6 = As_6, .As_7 = As_7,
                .As_8 = As_8, .As_9 = As_9, .Aufstellhöhe_0 = Aufstellhöhe_0, .Aufstellhöhe_1 = Aufstellhöhe_1,
                .Aufstellhöhe_2 = Aufstellhöhe_2, .Aufstellhöhe_3 = Aufstellhöhe_3, .Aufstellhöhe_4 = Aufstellhöhe_4,
                .AufstellhöheLastfaktor_0 = AufstellhöheLastfaktor_0,
                .AufstellhöheLastfaktor_1 = AufstellhöheLastfaktor_1,
                .AufstellhöheLastfaktor_2 = AufstellhöheLastfaktor_2,
                .AufstellhöheLastfaktor_3 = AufstellhöheLastfaktor_3,
                .AufstellhöheLastfaktor_4 = AufstellhöheLastfaktor_4,
                .GewindeMotormontageB14 = GewindeMotormontageB14,
                .GewindeMotormontageB5 = GewindeMotormontageB5, .Motortyp = Motortyp, .Erfassungsdatum = Erfassungsdatum, .Bearbeiter = Bearbeiter, .Änderungsdatum = Änderungsdatum,
                .Datenqualität_NORROVIO = Datenqualität_NORROVIO, .Datenqualität_Kennlinie_NORROVIO = Datenqualität_Kennlinie_NORROVIO, .Max_Wicklungstemperaturdifferenz = Max_Wicklungstemperaturdifferenz
            }
        End Function

        ''' <summary>
        ''' Finds the stored motor that has the same MotorKey as this object, or Nothing if there is
        ''' none.
        ''' </summary>
        Private Function GetMotorOrDefault() As Motor
            ' Loads the full motor list on each call and compares every entry, so the cost grows
            ' with the number of stored motors.
            Dim motoren = Repositories.Current.MotorRepository.GetMotoren()
            ' Builds the key from the same six values that MotorKey.FromMotor reads from each
            ' entity, so both sides are compared field for field through MotorKey.Equals.
            Dim em = New MotorKey(Me.Hersteller, Me.Baureihe, Me.GrundTyp, Me.SpezialTyp, Me.U, Me.Spannungstyp)
            ' Per LINQ's SingleOrDefault, this returns Nothing for zero matches and throws
            ' InvalidOperationException when two or more stored motors have an equal key.
            Return motoren.SingleOrDefault(Function(m) em.Equals(MotorKey.FromMotor(m)))
        End Function
    End Class

End Namespace
