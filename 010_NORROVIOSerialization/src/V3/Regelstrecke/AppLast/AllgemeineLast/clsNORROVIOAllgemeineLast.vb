' Converts the V3 general-load case into V4 load objects. The nested case class holds six
' technical values, and the override reads them to fill one Applikation and one Last object,
' turning each value with ToV4.
Imports NORROVIO.Serialization.V4
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.AllgemeineLast

Namespace V3.Regelstrecke.AppLast.AllgemeineLast
    Public Class clsAppAllgLastLastfall123
        Inherits LastFall123

        Public Property TW_x As TechnischerWert

        Public Property TW_y As TechnischerWert

        Public Property TW_Tp As TechnischerWert

        Public Property TW_J2 As TechnischerWert

        Public Property TW_Fr As TechnischerWert

        Public Property TW_Fa As TechnischerWert

    End Class

    Public Class clsNORROVIOAllgemeineLast
        Inherits AppLastBase

        Protected Overrides Sub AddApplikationLastobjekte(lastliste As List(Of LastObjekt))
            ' DirectCast fails unless AppLastFall123 holds a clsAppAllgLastLastfall123.
            Dim tmp = DirectCast(AppLastFall123, clsAppAllgLastLastfall123)

            ' TW_y becomes the axial load point and TW_x the radial one.
            With AddLastObjekt(Of Applikation)(lastliste)
                .AxialerLastangriffspunkt = tmp.TW_y.ToV4()
                .RadialerLastangriffspunkt = tmp.TW_x.ToV4()
            End With

            With AddLastObjekt(Of Last)(lastliste)
                .Prozessmoment = tmp.TW_Tp.ToV4()
                .MassenträgheitGesamtsystem = tmp.TW_J2.ToV4()
                .Radialkraft = tmp.TW_Fr.ToV4()
                .Axialkraft = tmp.TW_Fa.ToV4()
            End With
        End Sub
    End Class
End Namespace
