' Maps one winder load case into V4 load objects and adds them to the given list. The case is cast
' from AppLastFall123, and a series of typed objects is obtained from AddLastObjekt and filled
' from it: application, load, material, transport rollers and end diameter. A drive roller object
' follows only for surface winders, so that case yields one more object.
Imports NORROVIO.Serialization.V3.Regelstrecke.Mappings

Namespace V3.Regelstrecke.AppLast.Wickler

    Public Class clsNORROVIOWickler
        Inherits AppLastBase

        Protected Overrides Sub AddApplikationLastobjekte(lastliste As List(Of V4.Regelstrecke.LastObjekt))

            ' DirectCast throws InvalidCastException if the base class holds any other load-case
            ' type, so this override requires a winder case.
            Dim Last As clsAppWicklerFall123 = DirectCast(Me.AppLastFall123, clsAppWicklerFall123)
            Dim lstobj As V4.Regelstrecke.LastObjekte.Wickler.Applikation = Me.AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Wickler.Applikation)(lastliste)

            lstobj.Wickelart = Last.WickelArt
            lstobj.Wickelrichtung = Last.WickelRichtung
            ' The movement comes from the load dynamics side inherited from LastFall123, not from
            ' a winder-specific field.
            lstobj.Bewegung = Last.LastDynamikSeite
            lstobj.AxialerLastangriffspunkt = Last.TW_x2.ToV4
            lstobj.Kerndurchmesser = Last.TW_DwK.ToV4
            lstobj.Startdurchmesser = Last.TW_Dst.ToV4
            lstobj.MassenträgheitWickelkern = Last.TW_JwK.ToV4
            lstobj.MasseWickelkern = Last.TW_mwK.ToV4
            lstobj.Neigung = Last.TW_Alpha.ToV4
            lstobj.Wirkungsgrad = Last.TW_Eta.ToV4

            ' Tension force and its reduction by the transport rollers go into a separate load
            ' object.
            Dim lstobjLast As V4.Regelstrecke.LastObjekte.Wickler.Last = Me.AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Wickler.Last)(lastliste)

            lstobjLast.Zugkraft = Last.TW_Fz.ToV4
            lstobjLast.ZugkraftreduzierungTransportrollen = Last.TW_Fs.ToV4

            Dim lstobjmaterial As V4.Regelstrecke.LastObjekte.Wickler.Material = Me.AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Wickler.Material)(lastliste)

            lstobjmaterial.Bahnbreite = Last.TW_Bb.ToV4
            lstobjmaterial.Materialdicke = Last.TW_S.ToV4
            lstobjmaterial.Materialdichte = Last.TW_Roh.ToV4

            Dim lstobjTransportrollen As V4.Regelstrecke.LastObjekte.Wickler.Transportrollen = Me.AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Wickler.Transportrollen)(lastliste)

            lstobjTransportrollen.Durchmesser = Last.TW_Dtr.ToV4
            lstobjTransportrollen.Massenträgheit = Last.TW_JTr.ToV4
            ' The roller count is stored as an Integer in the old model, so it is converted to
            ' Double to fit the V4 measured-value type.
            lstobjTransportrollen.AnzahlTransportrollen = New TechnischerWert(CDbl(Last.nTr)).ToV4

            Dim lstobjEnddurchmesser As V4.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle = Me.AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle)(lastliste)

            ' The check state travels with the value, so an inactive end diameter is still carried
            ' over, together with its flag.
            lstobjEnddurchmesser.VorgabeEnddurchmesser = Last.TW_Dend.ToV4WithCheckState(Last.Dend_Active)
            lstobjEnddurchmesser.AnzahlNotwendigerZyklen = New TechnischerWert(CDbl(Last.AnzahlLastZyklen)).ToV4
            lstobjEnddurchmesser.DurchmesserAuswahl = Last.StopZyklusTyp
            ' Both diameter-after-cycles values have no source in the old model, so they start as
            ' empty V4 values.
            lstobjEnddurchmesser.DurchmesserNachNZyklen = New V4.Regelstrecke.TechnischerWert()
            lstobjEnddurchmesser.DurchmesserNachN1Zyklen = New V4.Regelstrecke.TechnischerWert()

            ' The application type comes from the output-side case AppLastFall4_Abtrieb. For any
            ' other type the drive roller values in the case are ignored.
            If Me.AppLastFall4_Abtrieb.AppType = eNORROVIOAppType.eWicklerOberflaeche Then
                Dim lstobjAntriebswalze As V4.Regelstrecke.LastObjekte.Wickler.Antriebswalze = Me.AddLastObjekt(Of V4.Regelstrecke.LastObjekte.Wickler.Antriebswalze)(lastliste)

                lstobjAntriebswalze.Durchmesser = Last.TW_DA.ToV4
                lstobjAntriebswalze.Massenträgheit = Last.TW_JA.ToV4
                lstobjAntriebswalze.Masse = Last.TW_mA.ToV4
            End If

        End Sub

    End Class

End Namespace
