' Maps the turntable application from its V3 stored form to V4. The fall-1/2/3 data class carries
' the turntable parameters, and the conversion class splits them into a V4 Applikation object and
' a V4 Last object.
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast
Imports NORROVIO.Serialization.V4
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.Drehtisch
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast

Namespace V3.Regelstrecke.AppLast.Drehtisch

    ''' <summary>
    ''' Turntable parameters added to the common fall-1/2/3 data.
    ''' </summary>
    Public Class clsAppDrehtischFall123
        Inherits LastFall123

        Public Property TW_x2 As TechnischerWert
        Public Property TW_Neigung As TechnischerWert
        Public Property TW_StartWinkel As TechnischerWert
        Public Property TW_Eta As TechnischerWert
        Public Property TW_Tp As TechnischerWert
        Public Property TW_J2 As TechnischerWert
        Public Property TW_mExz As TechnischerWert
        Public Property TW_y2 As TechnischerWert

    End Class

    Public Class clsNORROVIODrehtisch
        Inherits AppLastBase

        Protected Overrides Sub AddApplikationLastobjekte(lastliste As List(Of LastObjekt))

            ' DirectCast throws if AppLastFall123 holds another LastFall123 type, so a turntable
            ' record must have been stored with this subclass.
            Dim AppLast = DirectCast(AppLastFall123, clsAppDrehtischFall123)

            ' Drehtisch-Applikation
            Dim appLastobjekt As Applikation = AddLastObjekt(Of Applikation)(lastliste)
            ' Geometry and efficiency values (x2, tilt, start angle, eta) belong to the
            ' Applikation object.
            appLastobjekt.AxialerLastangriffspunkt = AppLast.TW_x2.ToV4
            appLastobjekt.Neigung = AppLast.TW_Neigung.ToV4
            appLastobjekt.Startwinkel = AppLast.TW_StartWinkel.ToV4
            appLastobjekt.Wirkungsgrad = AppLast.TW_Eta.ToV4

            ' Last
            Dim drehtischLast As Last = AddLastObjekt(Of Last)(lastliste)
            ' Load values go to the Last object: Tp as process torque, J2 as total inertia, mExz
            ' as eccentric mass, y2 as substitute radius.
            drehtischLast.Prozessmoment = AppLast.TW_Tp.ToV4
            drehtischLast.MassenträgheitGesamtsystem = AppLast.TW_J2.ToV4
            drehtischLast.ExzentrischeMasse = AppLast.TW_mExz.ToV4
            drehtischLast.Ersatzradius = AppLast.TW_y2.ToV4

        End Sub

    End Class
End Namespace
