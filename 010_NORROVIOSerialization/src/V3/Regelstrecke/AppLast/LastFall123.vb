' Abstract base for the V3 load cases. It holds the data they all share: the side given by
' LastDynamikSeite, one Dynamic_Antrieb_Abtrieb each for Abtrieb and Antrieb, and ED. It has no
' behavior of its own. It lets XmlSerializer handle every listed subclass through this one base
' type.
Namespace V3.Regelstrecke.AppLast

    ''' <summary>
    ''' Each concrete subclass must be listed here, or XmlSerializer fails on it when it is written
    ''' or read through a LastFall123 reference.
    ''' </summary>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.AllgemeineLast.clsAppAllgLastLastfall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.Drehtisch.clsAppDrehtischFall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.Förderband.clsAppFoerderbandFall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.Riemen.clsAppRiemenFall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.RitzelZahnstange.clsAppRitzelZahnstangeFall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.Schubkurbel.clsAppSchubkurbelFall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.Spindel.clsAppSpindelFall123))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.Wickler.clsAppWicklerFall123))>
    Public MustInherit Class LastFall123

#Region "Properties"
        Public Property LastDynamikSeite As NORROVIO.Serialization.V3.Regelstrecke.Mappings.eLastDynamikSeiten
        Public Property Dynamic_Abtrieb As Dynamic_Antrieb_Abtrieb

        Public Property Dynamic_Antrieb As Dynamic_Antrieb_Abtrieb


        Public Property ED As Double


#End Region
    End Class

End Namespace
