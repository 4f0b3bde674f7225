' Names the dockable windows; Unbekannt, the first member, is the default value 0.
Namespace UI

    <Serializable>
    Public Enum DockWindows
        Unbekannt
        Regelstrecke
        Berechnungsergebnisse
        Expertenergebnisse
        Meldungsliste
        Messuhr
        TabHinzufuegen
    End Enum
End Namespace
