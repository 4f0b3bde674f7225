Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Wickler
Imports WickelRichtung = NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung

Namespace V4_4.Regelstrecke.LastObjekte.Wickler

    ''' <summary>
    ''' The XML type name is written into saved files and must stay unchanged for them to load.
    ''' Every class here relies on the implicit parameterless constructor that XmlSerializer
    ''' requires. A constructor with parameters therefore needs a parameterless one beside it.
    ''' </summary>
    <Xml.Serialization.XmlType("Wickler.Antriebswalze")>
    Public Class Antriebswalze
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Antriebswalze
            End Get
        End Property

        Public Property Durchmesser As TechnischerWert
        Public Property Massenträgheit As TechnischerWert
        Public Property Masse As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Die Methode gibt den zur aktuellen Serialisierungsentität passenden Entitätstyp in 
        ''' der vorhergehenden Version zurück.
        ''' </summary>
        ''' <returns>Der zur aktuellen Serialisierungsentität passende Entitätstyp in der vorhergehenden Version</returns>
        ''' <remarks>Die Methode wird benötigt um einen Upgrade von einem Programmstand (vor Version 4.4)
        ''' auf die aktuelle Programmversion durchzuführen. Da die Anwendung nach Version 4.3 nicht mehr
        ''' abwärtskompatibel ist, treten in der Entwicklung reihenweise Serialisierungsfehler (im InOutController)
        ''' durch z.B. einen veränderten Entitätstyp auf. Die Lösung besteht darin, den Lesevorgang von Dateien 
        ''' so lange zu umgehen, bis die Versionsnummer der zu lesenden Datei sich mit dem Serialisierungsstand 
        ''' dieser Entität in der "neuen" Applikation deckt, also vermutlich Version 4.4 oder höher hat. Dann (in
        ''' dieser Methode) wird der zugehörige Entitätstyp der vorhergehenden Version zurückgegeben.
        ''' Dieser Entitätzytp wird anschließend zur Deserialisierung benutzt, die Instanz dann mit den Daten 
        ''' der aktuellen Anwendung befüllt und dann gespeichert.
        '''</remarks>
        Public Overrides Function GetPreviousEntityType() As Type
            ' No class in this file overrides FillFromPreviousVersion, so the upgrade uses only
            ' the base LastObjekt handling. The type returned must be this class's counterpart in
            ' the V4_3 namespace.
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Wickler.Antriebswalze)
        End Function

    End Class

    ''' <summary>
    ''' The "Wickler." prefix keeps this XML type name apart from Spindel.Applikation, which has the
    ''' same class name. Renaming it breaks reading files saved under the current name.
    ''' </summary>
    <Xml.Serialization.XmlType("Wickler.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                ' This is the same LastTyp that Spindel.Applikation returns, so LastTyp alone does
                ' not tell winder application data from spindle application data.
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' This type is spelled out in full, while Wickelrichtung below goes through the
        ''' WickelRichtung import alias. Both types are nested in the Wickler class.
        ''' </summary>
        Public Property Wickelart As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
        Public Property Wickelrichtung As WickelRichtung
        Public Property Bewegung As Einstellungen.BewegungsTyp
        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property Kerndurchmesser As TechnischerWert
        Public Property Startdurchmesser As TechnischerWert
        Public Property MassenträgheitWickelkern As TechnischerWert
        Public Property MasseWickelkern As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Die Methode gibt den zur aktuellen Serialisierungsentität passenden Entitätstyp in 
        ''' der vorhergehenden Version zurück.
        ''' </summary>
        ''' <returns>Der zur aktuellen Serialisierungsentität passende Entitätstyp in der vorhergehenden Version</returns>
        ''' <remarks>Die Methode wird benötigt um einen Upgrade von einem Programmstand (vor Version 4.4)
        ''' auf die aktuelle Programmversion durchzuführen. Da die Anwendung nach Version 4.3 nicht mehr
        ''' abwärtskompatibel ist, treten in der Entwicklung reihenweise Serialisierungsfehler (im InOutController)
        ''' durch z.B. einen veränderten Entitätstyp auf. Die Lösung besteht darin, den Lesevorgang von Dateien 
        ''' so lange zu umgehen, bis die Versionsnummer der zu lesenden Datei sich mit dem Serialisierungsstand 
        ''' dieser Entität in der "neuen" Applikation deckt, also vermutlich Version 4.4 oder höher hat. Dann (in
        ''' dieser Methode) wird der zugehörige Entitätstyp der vorhergehenden Version zurückgegeben.
        ''' Dieser Entitätzytp wird anschließend zur Deserialisierung benutzt, die Instanz dann mit den Daten 
        ''' der aktuellen Anwendung befüllt und dann gespeichert.
        '''</remarks>
        Public Overrides Function GetPreviousEntityType() As Type
            ' This maps to the V4_3 Applikation of the winder namespace, not the spindle one of
            ' the same name.
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Wickler.Applikation)
        End Function

    End Class

    <Xml.Serialization.XmlType("Wickler.EnddurchmesserRolle")>
    Public Class EnddurchmesserRolle
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.EnddurchmesserRolle
            End Get
        End Property

        ''' <summary>
        ''' This is the only property in the file typed TechnischerWertMitCheckstate. Switching it
        ''' to plain TechnischerWert changes what is written and read for it, so existing files stop
        ''' matching.
        ''' </summary>
        Public Property VorgabeEnddurchmesser As TechnischerWertMitCheckstate
        Public Property AnzahlNotwendigerZyklen As TechnischerWert
        Public Property DurchmesserNachNZyklen As TechnischerWert
        Public Property DurchmesserNachN1Zyklen As TechnischerWert
        Public Property DurchmesserAuswahl As Einstellungen.WicklerEnddurchmesserAuswahl

        ''' <summary>
        ''' Die Methode gibt den zur aktuellen Serialisierungsentität passenden Entitätstyp in 
        ''' der vorhergehenden Version zurück.
        ''' </summary>
        ''' <returns>Der zur aktuellen Serialisierungsentität passende Entitätstyp in der vorhergehenden Version</returns>
        ''' <remarks>Die Methode wird benötigt um einen Upgrade von einem Programmstand (vor Version 4.4)
        ''' auf die aktuelle Programmversion durchzuführen. Da die Anwendung nach Version 4.3 nicht mehr
        ''' abwärtskompatibel ist, treten in der Entwicklung reihenweise Serialisierungsfehler (im InOutController)
        ''' durch z.B. einen veränderten Entitätstyp auf. Die Lösung besteht darin, den Lesevorgang von Dateien 
        ''' so lange zu umgehen, bis die Versionsnummer der zu lesenden Datei sich mit dem Serialisierungsstand 
        ''' dieser Entität in der "neuen" Applikation deckt, also vermutlich Version 4.4 oder höher hat. Dann (in
        ''' dieser Methode) wird der zugehörige Entitätstyp der vorhergehenden Version zurückgegeben.
        ''' Dieser Entitätzytp wird anschließend zur Deserialisierung benutzt, die Instanz dann mit den Daten 
        ''' der aktuellen Anwendung befüllt und dann gespeichert.
        '''</remarks>
        Public Overrides Function GetPreviousEntityType() As Type
            ' This maps to the V4_3 EnddurchmesserRolle. An older file of this kind is read as
            ' that type during the upgrade.
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle)
        End Function

    End Class

    ''' <summary>
    ''' This class shares its class name and LastTyp.Last with Spindel.Last. Only the namespace and
    ''' the XML type name keep the two apart.
    ''' </summary>
    <Xml.Serialization.XmlType("Wickler.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Zugkraft As TechnischerWert
        Public Property ZugkraftreduzierungTransportrollen As TechnischerWert

        ''' <summary>
        ''' Die Methode gibt den zur aktuellen Serialisierungsentität passenden Entitätstyp in 
        ''' der vorhergehenden Version zurück.
        ''' </summary>
        ''' <returns>Der zur aktuellen Serialisierungsentität passende Entitätstyp in der vorhergehenden Version</returns>
        ''' <remarks>Die Methode wird benötigt um einen Upgrade von einem Programmstand (vor Version 4.4)
        ''' auf die aktuelle Programmversion durchzuführen. Da die Anwendung nach Version 4.3 nicht mehr
        ''' abwärtskompatibel ist, treten in der Entwicklung reihenweise Serialisierungsfehler (im InOutController)
        ''' durch z.B. einen veränderten Entitätstyp auf. Die Lösung besteht darin, den Lesevorgang von Dateien 
        ''' so lange zu umgehen, bis die Versionsnummer der zu lesenden Datei sich mit dem Serialisierungsstand 
        ''' dieser Entität in der "neuen" Applikation deckt, also vermutlich Version 4.4 oder höher hat. Dann (in
        ''' dieser Methode) wird der zugehörige Entitätstyp der vorhergehenden Version zurückgegeben.
        ''' Dieser Entitätzytp wird anschließend zur Deserialisierung benutzt, die Instanz dann mit den Daten 
        ''' der aktuellen Anwendung befüllt und dann gespeichert.
        '''</remarks>
        Public Overrides Function GetPreviousEntityType() As Type
            ' This maps to the winder's V4_3 Last, not Spindel.Last.
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Wickler.Last)
        End Function

    End Class

    ''' <summary>
    ''' Unlike Antriebswalze and Transportrollen, this class carries no MassentraegheitGesamtsystem.
    ''' </summary>
    <Xml.Serialization.XmlType("Wickler.Material")>
    Public Class Material
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Material
            End Get
        End Property

        Public Property Bahnbreite As TechnischerWert
        Public Property Materialdicke As TechnischerWert
        Public Property Materialdichte As TechnischerWert

        ''' <summary>
        ''' Die Methode gibt den zur aktuellen Serialisierungsentität passenden Entitätstyp in 
        ''' der vorhergehenden Version zurück.
        ''' </summary>
        ''' <returns>Der zur aktuellen Serialisierungsentität passende Entitätstyp in der vorhergehenden Version</returns>
        ''' <remarks>Die Methode wird benötigt um einen Upgrade von einem Programmstand (vor Version 4.4)
        ''' auf die aktuelle Programmversion durchzuführen. Da die Anwendung nach Version 4.3 nicht mehr
        ''' abwärtskompatibel ist, treten in der Entwicklung reihenweise Serialisierungsfehler (im InOutController)
        ''' durch z.B. einen veränderten Entitätstyp auf. Die Lösung besteht darin, den Lesevorgang von Dateien 
        ''' so lange zu umgehen, bis die Versionsnummer der zu lesenden Datei sich mit dem Serialisierungsstand 
        ''' dieser Entität in der "neuen" Applikation deckt, also vermutlich Version 4.4 oder höher hat. Dann (in
        ''' dieser Methode) wird der zugehörige Entitätstyp der vorhergehenden Version zurückgegeben.
        ''' Dieser Entitätzytp wird anschließend zur Deserialisierung benutzt, die Instanz dann mit den Daten 
        ''' der aktuellen Anwendung befüllt und dann gespeichert.
        '''</remarks>
        Public Overrides Function GetPreviousEntityType() As Type
            ' This maps to the V4_3 Material. An older file of this kind is read as that type
            ' during the upgrade.
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Wickler.Material)
        End Function

    End Class

    <Xml.Serialization.XmlType("Wickler.Transportrollen")>
    Public Class Transportrollen
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Transportrollen
            End Get
        End Property

        Public Property Durchmesser As TechnischerWert
        Public Property Massenträgheit As TechnischerWert
        ''' <summary>
        ''' The roller count is kept as a TechnischerWert like the measured values, not as an
        ''' integer.
        ''' </summary>
        Public Property AnzahlTransportrollen As TechnischerWert

        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Die Methode gibt den zur aktuellen Serialisierungsentität passenden Entitätstyp in 
        ''' der vorhergehenden Version zurück.
        ''' </summary>
        ''' <returns>Der zur aktuellen Serialisierungsentität passende Entitätstyp in der vorhergehenden Version</returns>
        ''' <remarks>Die Methode wird benötigt um einen Upgrade von einem Programmstand (vor Version 4.4)
        ''' auf die aktuelle Programmversion durchzuführen. Da die Anwendung nach Version 4.3 nicht mehr
        ''' abwärtskompatibel ist, treten in der Entwicklung reihenweise Serialisierungsfehler (im InOutController)
        ''' durch z.B. einen veränderten Entitätstyp auf. Die Lösung besteht darin, den Lesevorgang von Dateien 
        ''' so lange zu umgehen, bis die Versionsnummer der zu lesenden Datei sich mit dem Serialisierungsstand 
        ''' dieser Entität in der "neuen" Applikation deckt, also vermutlich Version 4.4 oder höher hat. Dann (in
        ''' dieser Methode) wird der zugehörige Entitätstyp der vorhergehenden Version zurückgegeben.
        ''' Dieser Entitätzytp wird anschließend zur Deserialisierung benutzt, die Instanz dann mit den Daten 
        ''' der aktuellen Anwendung befüllt und dann gespeichert.
        '''</remarks>
        Public Overrides Function GetPreviousEntityType() As Type
            ' This maps to the V4_3 Transportrollen. An older file of this kind is read as that
            ' type during the upgrade.
            Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Wickler.Transportrollen)
        End Function
    End Class

End Namespace
