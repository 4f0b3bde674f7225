Namespace Handler.CacheControlled.Configuration

    Public Enum CachePolicyID As Integer
        ''' <summary>
        ''' Effekt wie NoCache, aber:
        ''' - Das Aufbewahren von vertraulichem Daten ist unzulässig
        ''' - Bei jedem Aufruf wird eine Anfrage an den Server gesendet. Wenn die Ressource noch gültig ist,
        '''   kommt eine 304-Nicht-Geändert-Antwort zurück und der Browser verwendet dann die alte Version.
        '''   Wenn noch nicht ist, wird Status-Code 200 mit der Ressource geliefert. Effektiv wird also 
        '''   mit diesem CacheControl-Wert immer die neueste Version einer Datei benutzt. Das abfragen
        '''   sollte sehr sehr schnell geschehen (&lt;5ms), da sich die jeweiligen Daten auf dem exakten Server befinden
        '''   und im Cache vorliegen. Es bietet sich an, diese Methode mit dem Atrribut <br/>
        '''   "if-modified-since" zu kombinieren.<br/>
        '''   
        ''' <ul> 
        ''' <li>Für öffentliche, dekorative Ressourcen geeignet, welche auf dem Client
        ''' aufbewahrt werden dürfen.
        ''' </li>
        ''' <li>Über einen optionalen "max-age"-Parameter kann eine Maximalzeit angegeben werden, in der 
        ''' die Anfrage an den Server nicht unbedingt erneut gesendet wird. Auch wenn es nach Zeitpunkt
        ''' "max-age" noch kein Re-Checking gibt, wäre es Programmierungstechnisch sinvoll zu leichterer
        ''' Skalierung max-age anzugeben.
        ''' </li>
        ''' <li>Dieser Cache kann intermediäre Caches (Proxies) verwendet werden</li>
        ''' </ul>
        ''' </summary>
        PublicMustRevalidate = 1

        ''' <summary>
        ''' Effekt wie NoCache, aber:
        ''' - HTTP/1.1: Auch "must-revalidate" - ältere Versionen unterstützen es nicht und ignorieren es
        ''' </summary>
        PublicWithTParameter = 2

        ''' <summary>
        ''' Effekt wie POST, mit dem Unterschied, dass:<br/>
        ''' - Speicher-Cache verwendet werden, aber nur mit "must-revalidate" 
        ''' - "No-Cache" kann der Client verlangen, dass der max-age-Parameter ignoriert wird.
        ''' - Ältere Versionen ignorieren den max-age-Param und verwenden auf jedes Fall den Cache ohne neu anzufragen.
        ''' </summary>
        NoCache = 3

        ''' <summary>
        ''' Effekt wie NoCache, mit dem Unterschied, dass:
        ''' - Der Revalidator ist der Hash der Ressource
        ''' - HTTP/1.1-Caches müssen ETag-unterstützen
        ''' - Für Caches, die nicht ETag-unterstützend sind, wird NoCache "simuliert", aber das Caching ist idR sehr sicherheitszentriert ausgelegt und deaktiviert das Caching im Browser komplett.
        ''' - Die Effektivitief der NoCache+If-Modified-Since-Effekt sind sind weitestgehend vergleichbar bei extenren Cache-Elementen, im Client ist PublicWithEtagHashValue deutlich vorzuziehen
        ''' - Der Revalidator ist der Hash der Datei, welche vom Client im navigator.if-none-match mit übergeben wird - zwei unterschiedliche Dateien haben zwar idR unterschiedliche ETag-Werte, allerdings ist es über die interne ASP.net-Verwaltung etwas schwerfällig auf die Datei zuzugreifen ohne diese bereich vorher angefragt zu haben. <br/>
        '''   Es gibt daher eine interne Übersetzungsmöglichkeit show more here https://learn.microsoft.com/de-de/previous-versions/aspnet/ms178465(v%3dvs.100) :
        '''     GetVirtualFileETag("/WhateverWebSite/affiliatepicture.png") um den ETag des Dokuments zu erhalten ... Der _
        '''     Aufruf ist vergleichsweise langsam - ohne sonderliche Nutzung anderer Optimierungswege ist er vergleichbar mit _
        '''     der reinen Dateiinhalts-Anfrage, das Caching erfolgt nur Serverinterm. Der ETag wird typisch durch MD5-Hash bestimmt. <br/>
        '''   Am Besten macht man sich also nur Gedanken, ob man die manuelle Berechnung auch wirklich durchführen will. _
        '''   In den allermeisten Fällen sind Hash-Werte (MD5 oder SHA) auch von Caches entkoppelt, sodass auch während _
        '''   der manuellen Berechnugn der Puffer nicht aufgebaut ist, sodass der ETag jedes mal unnötig kalkuliert wird. _
        '''   daher HashValue ist (mit einer Ausnahme) immer eine schlechte Wahl ... AUSSER die Dokumente sind nicht auf _
        '''   den Externen Serversystemen bereitgestellt ....
        ''' </summary>
        PublicWithEtagHashValue = 4

        ''' <summary>
        ''' Effekts wie NoCache, mit dem Unterschied, dass:
        ''' - Der Revalidator wird anhand von Hash-Unterlagen erstellt
        ''' - War zu Zeiten von HTTP/1.1-Caches sinnig, ist auch weniger supported ... und die EtagHashValue-Option ist meist das bessere Auswahlkriterium, genau wie LastModified und daher nicht empfohlen
        ''' </summary>
        PublicWithEtagLastModified = 5

        ''' <summary>
        ''' Effekt wie POST, mit dem Unterschied, dass:<br/>
        ''' Speicher- und Festplatten-Cache kann verwendet werden<br/>
        ''' Festplatten-Cache kann verwendet werden<br/>
        ''' Meist eine gute Wahl, wenn das Laden schon minimal schneller ist als die Cache-Ausführung<br/>
        ''' Ggf. den Cache am Besten deaktivieren? Unterstützende Browser lassen <br/>
        '''       - eine Caching-Deaktivierung über expiry zu ... dann muss ein neues Expiry generiert werden _
        '''         und erst muss ein Ablaufen abgewartet werden _
        '''       - die Max-Age-Implementierung in ALLEN Browsern korrekt arbeitet? (gibt häufig Probleme ist &gt; http 1.1 _
        '''         und damit ist es nicht wirklich kompatibel, sondern nur siumuliert, zuweilen Fehlerhaft!!)
        '''       - Nutzbar, wenn es unpraktisch ist die Datei über mehrere Protokollaufrufe von Redirect zu übergeben 
        ''' </summary>
        PublicWithMaxAge = 6
    End Enum
End Namespace
