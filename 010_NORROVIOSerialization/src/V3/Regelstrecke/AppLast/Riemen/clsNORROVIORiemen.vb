' Converts a belt-drive load case from the V3 model into V4 load objects. The override casts the
' inherited AppLastFall123 to clsAppRiemenFall123, asks AddLastObjekt for an Applikation object
' and then a Last object, and fills both through ToV4.
Namespace V3.Regelstrecke.AppLast.Riemen
    Public Class clsNORROVIORiemen
        Inherits AppLastBase

        Protected Overrides Sub AddApplikationLastobjekte(ByVal lastliste As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekt))
            ' CType throws InvalidCastException if the base holds a load case of another type. The
            ' mapper therefore assumes AppLastFall123 was set to a belt case.
            Dim appRiemen = CType(AppLastFall123, clsAppRiemenFall123)

            Dim applikation = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Riemen.Applikation)(lastliste)
            applikation.AxialerLastangriffspunkt = appRiemen.TW_x2.ToV4()
            applikation.DurchmesserScheibe1 = appRiemen.TW_d1.ToV4()
            applikation.DurchmesserScheibe2 = appRiemen.TW_d2.ToV4()
            applikation.MassenträgheitScheibe1 = appRiemen.TW_J1.ToV4()
            applikation.MassenträgheitScheibe2 = appRiemen.TW_J2.ToV4()
            applikation.Vorspannkraft = appRiemen.TW_Fv.ToV4()
            applikation.MasseRiemen = appRiemen.TW_mr.ToV4()
            applikation.DurchmesserSpannrolle = appRiemen.TW_ds.ToV4()
            applikation.MassenträgheitSpannrolle = appRiemen.TW_Js.ToV4()
            ' The friction coefficient is a plain Double, not a TechnischerWert. It is wrapped in
            ' a new TechnischerWert so it can go through the same ToV4 conversion as the other
            ' values.
            applikation.Reibung = New V3.Regelstrecke.TechnischerWert(appRiemen.Reibkoeffizient_mi).ToV4()
            applikation.Wirkungsgrad = appRiemen.TW_Eta.ToV4()

            Dim last = AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Riemen.Last)(lastliste)
            last.Prozessmoment = appRiemen.TW_Tp.ToV4()
            last.MassenträgheitLast = appRiemen.TW_JL.ToV4()
        End Sub

    End Class

End Namespace
