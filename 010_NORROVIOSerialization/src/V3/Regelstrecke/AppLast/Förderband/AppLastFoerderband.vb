' Maps the conveyor belt application from its V3 stored form to V4. The fall-1/2/3 data class
' stores drum, belt, tension roller and load values. The conversion class spreads them over three
' V4 objects, added in order: Applikation, Last and Lastausgleich.
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Serialization.V3.Regelstrecke.AppLast.Förderband
Imports NORROVIO.Serialization.V4
Imports NORROVIO.Serialization.V4.Regelstrecke
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.Förderband
Imports Nova.Tools

Namespace V3.Regelstrecke.AppLast.Förderband

    Public Class clsAppFoerderbandFall123
        Inherits LastFall123

        Public Property TW_x2 As TechnischerWert
        Public Property TW_Eta As TechnischerWert
        Public Property TW_d As TechnischerWert
        Public Property TW_Js As TechnischerWert
        Public Property TW_Alpha As TechnischerWert
        ''' <summary>
        ''' The friction coefficient is a plain Double, unlike the other values, and is wrapped
        ''' before conversion.
        ''' </summary>
        Public Property Reibkoeffizient_mi As Double
        Public Property TW_Fv As TechnischerWert
        Public Property TW_ds As TechnischerWert
        Public Property TW_JT As TechnischerWert
        Public Property TW_JA As TechnischerWert
        Public Property TW_mB As TechnischerWert
        Public Property TW_m As TechnischerWert
        Public Property TW_Fp As TechnischerWert
        Public Property TW_mC As TechnischerWert

    End Class


    Public Class clsNORROVIOFoerderband
        Inherits AppLastBase

        Protected Overrides Sub AddApplikationLastobjekte(lastliste As List(Of LastObjekt))

            ' Fails with a cast error unless AppLastFall123 was stored as
            ' clsAppFoerderbandFall123.
            Dim AppLast = DirectCast(AppLastFall123, clsAppFoerderbandFall123)

            ' Förderband-Applikation
            Dim appLastobjekt As Applikation = AddLastObjekt(Of Applikation)(lastliste)
            ' Names do not line up one to one: TW_Alpha becomes Neigung, TW_JT the drum inertia,
            ' TW_Js the tension-roller inertia, TW_JA the attachment inertia.
            appLastobjekt.AxialerLastangriffspunkt = AppLast.TW_x2.ToV4
            appLastobjekt.DurchmesserTrommel = AppLast.TW_d.ToV4
            appLastobjekt.MassenträgheitTrommel = AppLast.TW_JT.ToV4
            appLastobjekt.MassenträgheitAnbauteile = AppLast.TW_JA.ToV4
            appLastobjekt.Vorspannkraft = AppLast.TW_Fv.ToV4
            appLastobjekt.Neigung = AppLast.TW_Alpha.ToV4
            appLastobjekt.MasseBand = AppLast.TW_mB.ToV4
            appLastobjekt.DurchmesserSpannrolle = AppLast.TW_ds.ToV4
            appLastobjekt.MassenträgheitSpannrolle = AppLast.TW_Js.ToV4
            appLastobjekt.Reibung = (New TechnischerWert(AppLast.Reibkoeffizient_mi)).ToV4
            appLastobjekt.Wirkungsgrad = AppLast.TW_Eta.ToV4

            ' Last
            Dim lastLastobjekt As Last = AddLastObjekt(Of Last)(lastliste)
            ' Only mass and extra process force go into the load object; the counterweight mC goes
            ' separately into Lastausgleich below.
            lastLastobjekt.Masse = AppLast.TW_m.ToV4
            lastLastobjekt.ZusätzlicheProzesskraft = AppLast.TW_Fp.ToV4

            ' Lastausgleich
            Dim lastausgleichLastobjekt As Lastausgleich = AddLastObjekt(Of Lastausgleich)(lastliste)
            lastausgleichLastobjekt.Ausgleichsmasse = AppLast.TW_mC.ToV4


        End Sub

    End Class

End Namespace
